/*
 * Enumerations for user roles, library storage kinds, login application and license choices, user
 * directory name layouts, URL kinds, task, document and assignment states, message entity kinds,
 * question response kinds and copy annotation sources. Every member is given an explicit integer,
 * so reordering members in the source does not change the number a name stands for.
 */
namespace IxvaTec
{
    /// <summary>
    /// Roles run from 0 to 4 in declaration order, with Student as the default value 0.
    /// </summary>
    public enum LORNETIXRoleType
    {
        Student = 0,
        Teacher = 1,
        CampusUser = 2,
        DistrictUser = 3,
        DistrictConfigUser = 4
    }

    /// <summary>
    /// Storage kinds for the library, numbered 1 to 3.
    /// </summary>
    public enum LORNETIXUniversalLibraryType
    {
        /// <summary>
        /// This enum starts at 1, so default(LORNETIXUniversalLibraryType), which is 0, is not a
        /// named value.
        /// </summary>
        NOLIB = 1,
        AMAZONS3 = 2,
        LANSTORAGE = 3
    }

    public enum LORNETIXLoginRequestApplication
    {
        LANTAZA = 0
    }

    public enum LORNETIXLoginRequestLicenseType
    {
        ColorScan = 0,
        BWScan = 1,
        Read = 2
    }

    public enum LORNETIXUserDirectoryFormat
    {
        UserName = 0,
        FirstLastUserName = 1,
        UserNameFirstLast = 2
    }

    public enum LORNETIXGetUrlRequestUrlType
    {
        StudentReports = 0,
        ClassRoster = 1
    }

    /// <summary>
    /// Ready is 0, so an unset task state reads as Ready.
    /// </summary>
    public enum LORNETIXTaskTypeState
    {
        Ready = 0,
        UnAssigned = 1,
        Archived = 2
    }

    public enum LORNETIXTaskTypeExpectedResponseType
    {
        NoResponse = 0,
        Answers = 1,
        NewDocument = 2
    }

    public enum LORNETIXDocumentStatusType
    {
        UnPublished = 0,
        Published = 1,
        TaskAssociated = 2,
        ActiveAssignments = 3,
        Archived = 4
    }

    /// <summary>
    /// NA is 0 and so is the value of an unset field of this type; the other members name one kind
    /// of record each, numbered 1 to 12.
    /// </summary>
    public enum LORNETIXMessageTypeEntityType
    {
        NA = 0,
        User = 1,
        District = 2,
        Campus = 3,
        Class = 4,
        ClientData = 5,
        ClientBlob = 6,
        Document = 7,
        QuestionMap = 8,
        Task = 9,
        Assignment = 10,
        AssignmentLogEntry = 11,
        Answer = 12
    }

    /// <summary>
    /// The values rise in declaration order from NotStarted (0) to Completed (4).
    /// </summary>
    public enum LORNETIXAssignmentStatusType 
    {
        NotStarted = 0,
        Started = 1, 
        InProgress = 2,
        Submitted = 3,
        Completed = 4
    }

    public enum LORNETIXAssignmentLogStatusType
    {
        NoLog = 0,
        StudentRequest = 1,
        TeacherResponse = 2
    }

    public enum LORNETIXQuestionTypeExpectedResponseType
    {
        Unknown = 0,
        MatchedList = 1,
        CheckBox = 2,
        RadioButton = 3,
        ShortText = 4,
        LongText = 5
    }

    /// <summary>
    /// NotSet is 0, the value an unassigned field of this type holds.
    /// </summary>
    public enum LORNETIXCopyToMultipleRequestAnnotationType
    {
        NotSet = 0,
        Owner = 1,
        LoggedInUser = 2,
        Destination = 3
    }
}
