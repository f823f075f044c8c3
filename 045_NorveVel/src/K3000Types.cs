// The message and data types that K3000Service.cs names, in the shape wsdl.exe gives them.
namespace NorveVel {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class RequestType {
        
        private string requestIdField;
        
        private string sessionIdField;
        
        /// <remarks/>
        public string RequestId {
            get {
                return this.requestIdField;
            }
            set {
                this.requestIdField = value;
            }
        }
        
        /// <remarks/>
        public string SessionId {
            get {
                return this.sessionIdField;
            }
            set {
                this.sessionIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class ResponseType {
        
        private string requestIdField;
        
        private string responseIdField;
        
        private bool successField;
        
        private MessageType[] errorsField;
        
        /// <remarks/>
        public string RequestId {
            get {
                return this.requestIdField;
            }
            set {
                this.requestIdField = value;
            }
        }
        
        /// <remarks/>
        public string ResponseId {
            get {
                return this.responseIdField;
            }
            set {
                this.responseIdField = value;
            }
        }
        
        /// <remarks/>
        public bool Success {
            get {
                return this.successField;
            }
            set {
                this.successField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Error")]
        public MessageType[] Errors {
            get {
                return this.errorsField;
            }
            set {
                this.errorsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class MessageType {
        
        private int codeField;
        
        private string descriptionField;
        
        private string entityIdField;
        
        private MessageTypeEntityType entityTypeField;
        
        /// <remarks/>
        public int Code {
            get {
                return this.codeField;
            }
            set {
                this.codeField = value;
            }
        }
        
        /// <remarks/>
        public string Description {
            get {
                return this.descriptionField;
            }
            set {
                this.descriptionField = value;
            }
        }
        
        /// <remarks/>
        public string EntityId {
            get {
                return this.entityIdField;
            }
            set {
                this.entityIdField = value;
            }
        }
        
        /// <remarks/>
        public MessageTypeEntityType EntityType {
            get {
                return this.entityTypeField;
            }
            set {
                this.entityTypeField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum MessageTypeEntityType {
        
        /// <remarks/>
        NA,
        
        /// <remarks/>
        User,
        
        /// <remarks/>
        District,
        
        /// <remarks/>
        Campus,
        
        /// <remarks/>
        Class,
        
        /// <remarks/>
        ClientData,
        
        /// <remarks/>
        ClientBlob,
        
        /// <remarks/>
        Document,
        
        /// <remarks/>
        QuestionMap,
        
        /// <remarks/>
        Task,
        
        /// <remarks/>
        Assignment,
        
        /// <remarks/>
        AssignmentLogEntry,
        
        /// <remarks/>
        Answer,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public enum RoleType {
        
        /// <remarks/>
        Student,
        
        /// <remarks/>
        Teacher,
        
        /// <remarks/>
        CampusUser,
        
        /// <remarks/>
        DistrictUser,
        
        /// <remarks/>
        DistrictConfigUser,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class UserType {
        
        private string userIdField;
        
        private string firstNameField;
        
        private string lastNameField;
        
        private string displayUsernameField;
        
        private string loginField;
        
        private string passwordField;
        
        private string emailField;
        
        private bool activeField;
        
        private RoleType roleField;
        
        /// <remarks/>
        public string UserId {
            get {
                return this.userIdField;
            }
            set {
                this.userIdField = value;
            }
        }
        
        /// <remarks/>
        public string FirstName {
            get {
                return this.firstNameField;
            }
            set {
                this.firstNameField = value;
            }
        }
        
        /// <remarks/>
        public string LastName {
            get {
                return this.lastNameField;
            }
            set {
                this.lastNameField = value;
            }
        }
        
        /// <remarks/>
        public string DisplayUsername {
            get {
                return this.displayUsernameField;
            }
            set {
                this.displayUsernameField = value;
            }
        }
        
        /// <remarks/>
        public string Login {
            get {
                return this.loginField;
            }
            set {
                this.loginField = value;
            }
        }
        
        /// <remarks/>
        public string Password {
            get {
                return this.passwordField;
            }
            set {
                this.passwordField = value;
            }
        }
        
        /// <remarks/>
        public string Email {
            get {
                return this.emailField;
            }
            set {
                this.emailField = value;
            }
        }
        
        /// <remarks/>
        public bool Active {
            get {
                return this.activeField;
            }
            set {
                this.activeField = value;
            }
        }
        
        /// <remarks/>
        public RoleType Role {
            get {
                return this.roleField;
            }
            set {
                this.roleField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class CampusType {
        
        private string campusIdField;
        
        private string districtIdField;
        
        private string nameField;
        
        /// <remarks/>
        public string CampusId {
            get {
                return this.campusIdField;
            }
            set {
                this.campusIdField = value;
            }
        }
        
        /// <remarks/>
        public string DistrictId {
            get {
                return this.districtIdField;
            }
            set {
                this.districtIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class ClassType {
        
        private string classIdField;
        
        private string campusIdField;
        
        private string teacherIdField;
        
        private string nameField;
        
        /// <remarks/>
        public string ClassId {
            get {
                return this.classIdField;
            }
            set {
                this.classIdField = value;
            }
        }
        
        /// <remarks/>
        public string CampusId {
            get {
                return this.campusIdField;
            }
            set {
                this.campusIdField = value;
            }
        }
        
        /// <remarks/>
        public string TeacherId {
            get {
                return this.teacherIdField;
            }
            set {
                this.teacherIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class TagType {
        
        private string tagIdField;
        
        private string nameField;
        
        /// <remarks/>
        public string TagId {
            get {
                return this.tagIdField;
            }
            set {
                this.tagIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class ClientDataType {
        
        private string clientDataIdField;
        
        private string userIdField;
        
        private string nameField;
        
        private string valueField;
        
        /// <remarks/>
        public string ClientDataId {
            get {
                return this.clientDataIdField;
            }
            set {
                this.clientDataIdField = value;
            }
        }
        
        /// <remarks/>
        public string UserId {
            get {
                return this.userIdField;
            }
            set {
                this.userIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
        
        /// <remarks/>
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class ClientBlobType {
        
        private string clientBlobIdField;
        
        private string userIdField;
        
        private string nameField;
        
        private byte[] dataField;
        
        /// <remarks/>
        public string ClientBlobId {
            get {
                return this.clientBlobIdField;
            }
            set {
                this.clientBlobIdField = value;
            }
        }
        
        /// <remarks/>
        public string UserId {
            get {
                return this.userIdField;
            }
            set {
                this.userIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
        public byte[] Data {
            get {
                return this.dataField;
            }
            set {
                this.dataField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public enum DocumentStatusType {
        
        /// <remarks/>
        UnPublished,
        
        /// <remarks/>
        Published,
        
        /// <remarks/>
        TaskAssociated,
        
        /// <remarks/>
        ActiveAssignments,
        
        /// <remarks/>
        Archived,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class DocumentType {
        
        private string documentIdField;
        
        private string ownerIdField;
        
        private string nameField;
        
        private string urlField;
        
        private DocumentStatusType statusField;
        
        /// <remarks/>
        public string DocumentId {
            get {
                return this.documentIdField;
            }
            set {
                this.documentIdField = value;
            }
        }
        
        /// <remarks/>
        public string OwnerId {
            get {
                return this.ownerIdField;
            }
            set {
                this.ownerIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
        
        /// <remarks/>
        public string Url {
            get {
                return this.urlField;
            }
            set {
                this.urlField = value;
            }
        }
        
        /// <remarks/>
        public DocumentStatusType Status {
            get {
                return this.statusField;
            }
            set {
                this.statusField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum QuestionTypeExpectedResponseType {
        
        /// <remarks/>
        Unknown,
        
        /// <remarks/>
        MatchedList,
        
        /// <remarks/>
        CheckBox,
        
        /// <remarks/>
        RadioButton,
        
        /// <remarks/>
        ShortText,
        
        /// <remarks/>
        LongText,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class QuestionType {
        
        private string questionIdField;
        
        private string textField;
        
        private QuestionTypeExpectedResponseType expectedResponseTypeField;
        
        /// <remarks/>
        public string QuestionId {
            get {
                return this.questionIdField;
            }
            set {
                this.questionIdField = value;
            }
        }
        
        /// <remarks/>
        public string Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
        
        /// <remarks/>
        public QuestionTypeExpectedResponseType ExpectedResponseType {
            get {
                return this.expectedResponseTypeField;
            }
            set {
                this.expectedResponseTypeField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class QuestionMapType {
        
        private string questionMapIdField;
        
        private string documentIdField;
        
        private QuestionType[] questionsField;
        
        /// <remarks/>
        public string QuestionMapId {
            get {
                return this.questionMapIdField;
            }
            set {
                this.questionMapIdField = value;
            }
        }
        
        /// <remarks/>
        public string DocumentId {
            get {
                return this.documentIdField;
            }
            set {
                this.documentIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Question")]
        public QuestionType[] Questions {
            get {
                return this.questionsField;
            }
            set {
                this.questionsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum TaskTypeState {
        
        /// <remarks/>
        Ready,
        
        /// <remarks/>
        UnAssigned,
        
        /// <remarks/>
        Archived,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum TaskTypeExpectedResponseType {
        
        /// <remarks/>
        NoResponse,
        
        /// <remarks/>
        Answers,
        
        /// <remarks/>
        NewDocument,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class TaskType {
        
        private string taskIdField;
        
        private string ownerIdField;
        
        private string documentIdField;
        
        private string nameField;
        
        private string descriptionField;
        
        private TaskTypeState stateField;
        
        private TaskTypeExpectedResponseType expectedResponseTypeField;
        
        private string[] tagsField;
        
        /// <remarks/>
        public string TaskId {
            get {
                return this.taskIdField;
            }
            set {
                this.taskIdField = value;
            }
        }
        
        /// <remarks/>
        public string OwnerId {
            get {
                return this.ownerIdField;
            }
            set {
                this.ownerIdField = value;
            }
        }
        
        /// <remarks/>
        public string DocumentId {
            get {
                return this.documentIdField;
            }
            set {
                this.documentIdField = value;
            }
        }
        
        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }
        
        /// <remarks/>
        public string Description {
            get {
                return this.descriptionField;
            }
            set {
                this.descriptionField = value;
            }
        }
        
        /// <remarks/>
        public TaskTypeState State {
            get {
                return this.stateField;
            }
            set {
                this.stateField = value;
            }
        }
        
        /// <remarks/>
        public TaskTypeExpectedResponseType ExpectedResponseType {
            get {
                return this.expectedResponseTypeField;
            }
            set {
                this.expectedResponseTypeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Tag")]
        public string[] Tags {
            get {
                return this.tagsField;
            }
            set {
                this.tagsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public enum AssignmentStatusType {
        
        /// <remarks/>
        NotStarted,
        
        /// <remarks/>
        Started,
        
        /// <remarks/>
        InProgress,
        
        /// <remarks/>
        Submitted,
        
        /// <remarks/>
        Completed,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class AssignmentType {
        
        private string assignmentIdField;
        
        private string taskIdField;
        
        private string studentIdField;
        
        private string classIdField;
        
        private AssignmentStatusType statusField;
        
        /// <remarks/>
        public string AssignmentId {
            get {
                return this.assignmentIdField;
            }
            set {
                this.assignmentIdField = value;
            }
        }
        
        /// <remarks/>
        public string TaskId {
            get {
                return this.taskIdField;
            }
            set {
                this.taskIdField = value;
            }
        }
        
        /// <remarks/>
        public string StudentId {
            get {
                return this.studentIdField;
            }
            set {
                this.studentIdField = value;
            }
        }
        
        /// <remarks/>
        public string ClassId {
            get {
                return this.classIdField;
            }
            set {
                this.classIdField = value;
            }
        }
        
        /// <remarks/>
        public AssignmentStatusType Status {
            get {
                return this.statusField;
            }
            set {
                this.statusField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public enum AssignmentLogStatusType {
        
        /// <remarks/>
        NoLog,
        
        /// <remarks/>
        StudentRequest,
        
        /// <remarks/>
        TeacherResponse,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class AssignmentLogType {
        
        private string assignmentLogIdField;
        
        private string assignmentIdField;
        
        private string userIdField;
        
        private AssignmentLogStatusType statusField;
        
        private string messageField;
        
        private System.DateTime timeField;
        
        /// <remarks/>
        public string AssignmentLogId {
            get {
                return this.assignmentLogIdField;
            }
            set {
                this.assignmentLogIdField = value;
            }
        }
        
        /// <remarks/>
        public string AssignmentId {
            get {
                return this.assignmentIdField;
            }
            set {
                this.assignmentIdField = value;
            }
        }
        
        /// <remarks/>
        public string UserId {
            get {
                return this.userIdField;
            }
            set {
                this.userIdField = value;
            }
        }
        
        /// <remarks/>
        public AssignmentLogStatusType Status {
            get {
                return this.statusField;
            }
            set {
                this.statusField = value;
            }
        }
        
        /// <remarks/>
        public string Message {
            get {
                return this.messageField;
            }
            set {
                this.messageField = value;
            }
        }
        
        /// <remarks/>
        public System.DateTime Time {
            get {
                return this.timeField;
            }
            set {
                this.timeField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class AnswerType {
        
        private string answerIdField;
        
        private string assignmentIdField;
        
        private string questionIdField;
        
        private string valueField;
        
        /// <remarks/>
        public string AnswerId {
            get {
                return this.answerIdField;
            }
            set {
                this.answerIdField = value;
            }
        }
        
        /// <remarks/>
        public string AssignmentId {
            get {
                return this.assignmentIdField;
            }
            set {
                this.assignmentIdField = value;
            }
        }
        
        /// <remarks/>
        public string QuestionId {
            get {
                return this.questionIdField;
            }
            set {
                this.questionIdField = value;
            }
        }
        
        /// <remarks/>
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://ws.example/schemas/2010-02")]
    public partial class DataPointType {
        
        private string dataPointIdField;
        
        private int actionField;
        
        private string[] argumentsField;
        
        private string assignmentIdField;
        
        private string documentIdField;
        
        private System.DateTime timeField;
        
        /// <remarks/>
        public string DataPointId {
            get {
                return this.dataPointIdField;
            }
            set {
                this.dataPointIdField = value;
            }
        }
        
        /// <remarks/>
        public int Action {
            get {
                return this.actionField;
            }
            set {
                this.actionField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Argument")]
        public string[] Arguments {
            get {
                return this.argumentsField;
            }
            set {
                this.argumentsField = value;
            }
        }
        
        /// <remarks/>
        public string AssignmentId {
            get {
                return this.assignmentIdField;
            }
            set {
                this.assignmentIdField = value;
            }
        }
        
        /// <remarks/>
        public string DocumentId {
            get {
                return this.documentIdField;
            }
            set {
                this.documentIdField = value;
            }
        }
        
        /// <remarks/>
        public System.DateTime Time {
            get {
                return this.timeField;
            }
            set {
                this.timeField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum LoginRequestApplication {
        
        /// <remarks/>
        LANTAZA,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum LoginRequestLicenseType {
        
        /// <remarks/>
        ColorScan,
        
        /// <remarks/>
        BWScan,
        
        /// <remarks/>
        Read,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    public enum GetUrlRequestUrlType {
        
        /// <remarks/>
        StudentReports,
        
        /// <remarks/>
        ClassRoster,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class KeepSessionAliveRequest : RequestType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class KeepSessionAliveResponse : ResponseType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class LoginRequest : RequestType {
        
        private string usernameField;
        
        private string passwordField;
        
        private LoginRequestApplication applicationField;
        
        private LoginRequestLicenseType licenseTypeField;
        
        /// <remarks/>
        public string Username {
            get {
                return this.usernameField;
            }
            set {
                this.usernameField = value;
            }
        }
        
        /// <remarks/>
        public string Password {
            get {
                return this.passwordField;
            }
            set {
                this.passwordField = value;
            }
        }
        
        /// <remarks/>
        public LoginRequestApplication Application {
            get {
                return this.applicationField;
            }
            set {
                this.applicationField = value;
            }
        }
        
        /// <remarks/>
        public LoginRequestLicenseType LicenseType {
            get {
                return this.licenseTypeField;
            }
            set {
                this.licenseTypeField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class LoginResponse : ResponseType {
        
        private string sessionIdField;
        
        private UserType userField;
        
        private string districtIdField;
        
        private bool reportingAllowedField;
        
        private string loginMessageField;
        
        /// <remarks/>
        public string SessionId {
            get {
                return this.sessionIdField;
            }
            set {
                this.sessionIdField = value;
            }
        }
        
        /// <remarks/>
        public UserType User {
            get {
                return this.userField;
            }
            set {
                this.userField = value;
            }
        }
        
        /// <remarks/>
        public string DistrictId {
            get {
                return this.districtIdField;
            }
            set {
                this.districtIdField = value;
            }
        }
        
        /// <remarks/>
        public bool ReportingAllowed {
            get {
                return this.reportingAllowedField;
            }
            set {
                this.reportingAllowedField = value;
            }
        }
        
        /// <remarks/>
        public string LoginMessage {
            get {
                return this.loginMessageField;
            }
            set {
                this.loginMessageField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class LogoutRequest : RequestType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class LogoutResponse : ResponseType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class GetUrlRequest : RequestType {
        
        private GetUrlRequestUrlType urlTypeField;
        
        private string entityIdField;
        
        /// <remarks/>
        public GetUrlRequestUrlType UrlType {
            get {
                return this.urlTypeField;
            }
            set {
                this.urlTypeField = value;
            }
        }
        
        /// <remarks/>
        public string EntityId {
            get {
                return this.entityIdField;
            }
            set {
                this.entityIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class GetUrlResponse : ResponseType {
        
        private string urlField;
        
        /// <remarks/>
        public string Url {
            get {
                return this.urlField;
            }
            set {
                this.urlField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindClientDataRequest : RequestType {
        
        private string userIdField;
        
        private string[] namesField;
        
        /// <remarks/>
        public string UserId {
            get {
                return this.userIdField;
            }
            set {
                this.userIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Name")]
        public string[] Names {
            get {
                return this.namesField;
            }
            set {
                this.namesField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindClientDataResponse : ResponseType {
        
        private ClientDataType[] clientDataField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ClientData")]
        public ClientDataType[] ClientData {
            get {
                return this.clientDataField;
            }
            set {
                this.clientDataField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindCampusesRequest : RequestType {
        
        private string districtIdField;
        
        /// <remarks/>
        public string DistrictId {
            get {
                return this.districtIdField;
            }
            set {
                this.districtIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindCampusesResponse : ResponseType {
        
        private CampusType[] campusesField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Campus")]
        public CampusType[] Campuses {
            get {
                return this.campusesField;
            }
            set {
                this.campusesField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindClassesRequest : RequestType {
        
        private string campusIdField;
        
        private string teacherIdField;
        
        /// <remarks/>
        public string CampusId {
            get {
                return this.campusIdField;
            }
            set {
                this.campusIdField = value;
            }
        }
        
        /// <remarks/>
        public string TeacherId {
            get {
                return this.teacherIdField;
            }
            set {
                this.teacherIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindClassesResponse : ResponseType {
        
        private ClassType[] classesField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Class")]
        public ClassType[] Classes {
            get {
                return this.classesField;
            }
            set {
                this.classesField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindUsersRequest : RequestType {
        
        private string classIdField;
        
        private string[] userIdsField;
        
        /// <remarks/>
        public string ClassId {
            get {
                return this.classIdField;
            }
            set {
                this.classIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("UserId")]
        public string[] UserIds {
            get {
                return this.userIdsField;
            }
            set {
                this.userIdsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindUsersResponse : ResponseType {
        
        private UserType[] usersField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("User")]
        public UserType[] Users {
            get {
                return this.usersField;
            }
            set {
                this.usersField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindTagsRequest : RequestType {
        
        private string ownerIdField;
        
        /// <remarks/>
        public string OwnerId {
            get {
                return this.ownerIdField;
            }
            set {
                this.ownerIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindTagsResponse : ResponseType {
        
        private TagType[] tagsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Tag")]
        public TagType[] Tags {
            get {
                return this.tagsField;
            }
            set {
                this.tagsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindTasksRequest : RequestType {
        
        private string[] taskIdsField;
        
        private string ownerIdField;
        
        private string tagField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("TaskId")]
        public string[] TaskIds {
            get {
                return this.taskIdsField;
            }
            set {
                this.taskIdsField = value;
            }
        }
        
        /// <remarks/>
        public string OwnerId {
            get {
                return this.ownerIdField;
            }
            set {
                this.ownerIdField = value;
            }
        }
        
        /// <remarks/>
        public string Tag {
            get {
                return this.tagField;
            }
            set {
                this.tagField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindTasksResponse : ResponseType {
        
        private TaskType[] tasksField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Task")]
        public TaskType[] Tasks {
            get {
                return this.tasksField;
            }
            set {
                this.tasksField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveTaskRequest : RequestType {
        
        private TaskType taskField;
        
        /// <remarks/>
        public TaskType Task {
            get {
                return this.taskField;
            }
            set {
                this.taskField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveTaskResponse : ResponseType {
        
        private TaskType taskField;
        
        /// <remarks/>
        public TaskType Task {
            get {
                return this.taskField;
            }
            set {
                this.taskField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class DeleteTaskRequest : RequestType {
        
        private string taskIdField;
        
        /// <remarks/>
        public string TaskId {
            get {
                return this.taskIdField;
            }
            set {
                this.taskIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class DeleteTaskResponse : ResponseType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindAssignmentsRequest : RequestType {
        
        private string[] assignmentIdsField;
        
        private string taskIdField;
        
        private string studentIdField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AssignmentId")]
        public string[] AssignmentIds {
            get {
                return this.assignmentIdsField;
            }
            set {
                this.assignmentIdsField = value;
            }
        }
        
        /// <remarks/>
        public string TaskId {
            get {
                return this.taskIdField;
            }
            set {
                this.taskIdField = value;
            }
        }
        
        /// <remarks/>
        public string StudentId {
            get {
                return this.studentIdField;
            }
            set {
                this.studentIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindAssignmentsResponse : ResponseType {
        
        private AssignmentType[] assignmentsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Assignment")]
        public AssignmentType[] Assignments {
            get {
                return this.assignmentsField;
            }
            set {
                this.assignmentsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveAssignmentsRequest : RequestType {
        
        private AssignmentType[] assignmentsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Assignment")]
        public AssignmentType[] Assignments {
            get {
                return this.assignmentsField;
            }
            set {
                this.assignmentsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveAssignmentsResponse : ResponseType {
        
        private AssignmentType[] assignmentsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Assignment")]
        public AssignmentType[] Assignments {
            get {
                return this.assignmentsField;
            }
            set {
                this.assignmentsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class DeleteAssignmentsRequest : RequestType {
        
        private string[] assignmentIdsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AssignmentId")]
        public string[] AssignmentIds {
            get {
                return this.assignmentIdsField;
            }
            set {
                this.assignmentIdsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class DeleteAssignmentsResponse : ResponseType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindAssignmentLogsRequest : RequestType {
        
        private string assignmentIdField;
        
        /// <remarks/>
        public string AssignmentId {
            get {
                return this.assignmentIdField;
            }
            set {
                this.assignmentIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindAssignmentLogsResponse : ResponseType {
        
        private AssignmentLogType[] assignmentLogsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AssignmentLog")]
        public AssignmentLogType[] AssignmentLogs {
            get {
                return this.assignmentLogsField;
            }
            set {
                this.assignmentLogsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveAssignmentLogRequest : RequestType {
        
        private AssignmentLogType assignmentLogField;
        
        /// <remarks/>
        public AssignmentLogType AssignmentLog {
            get {
                return this.assignmentLogField;
            }
            set {
                this.assignmentLogField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveAssignmentLogResponse : ResponseType {
        
        private AssignmentLogType assignmentLogField;
        
        /// <remarks/>
        public AssignmentLogType AssignmentLog {
            get {
                return this.assignmentLogField;
            }
            set {
                this.assignmentLogField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindAnswersRequest : RequestType {
        
        private string assignmentIdField;
        
        /// <remarks/>
        public string AssignmentId {
            get {
                return this.assignmentIdField;
            }
            set {
                this.assignmentIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindAnswersResponse : ResponseType {
        
        private AnswerType[] answersField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Answer")]
        public AnswerType[] Answers {
            get {
                return this.answersField;
            }
            set {
                this.answersField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveAnswersRequest : RequestType {
        
        private AnswerType[] answersField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Answer")]
        public AnswerType[] Answers {
            get {
                return this.answersField;
            }
            set {
                this.answersField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveAnswersResponse : ResponseType {
        
        private AnswerType[] answersField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Answer")]
        public AnswerType[] Answers {
            get {
                return this.answersField;
            }
            set {
                this.answersField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindQuestionMapsRequest : RequestType {
        
        private string[] questionMapIdsField;
        
        private string documentIdField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("QuestionMapId")]
        public string[] QuestionMapIds {
            get {
                return this.questionMapIdsField;
            }
            set {
                this.questionMapIdsField = value;
            }
        }
        
        /// <remarks/>
        public string DocumentId {
            get {
                return this.documentIdField;
            }
            set {
                this.documentIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindQuestionMapsResponse : ResponseType {
        
        private QuestionMapType[] questionMapsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("QuestionMap")]
        public QuestionMapType[] QuestionMaps {
            get {
                return this.questionMapsField;
            }
            set {
                this.questionMapsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveQuestionMapRequest : RequestType {
        
        private QuestionMapType questionMapField;
        
        /// <remarks/>
        public QuestionMapType QuestionMap {
            get {
                return this.questionMapField;
            }
            set {
                this.questionMapField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveQuestionMapResponse : ResponseType {
        
        private QuestionMapType questionMapField;
        
        /// <remarks/>
        public QuestionMapType QuestionMap {
            get {
                return this.questionMapField;
            }
            set {
                this.questionMapField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class DeleteQuestionMapRequest : RequestType {
        
        private string questionMapIdField;
        
        /// <remarks/>
        public string QuestionMapId {
            get {
                return this.questionMapIdField;
            }
            set {
                this.questionMapIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class DeleteQuestionMapResponse : ResponseType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindDocumentsRequest : RequestType {
        
        private string[] documentIdsField;
        
        private string ownerIdField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DocumentId")]
        public string[] DocumentIds {
            get {
                return this.documentIdsField;
            }
            set {
                this.documentIdsField = value;
            }
        }
        
        /// <remarks/>
        public string OwnerId {
            get {
                return this.ownerIdField;
            }
            set {
                this.ownerIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindDocumentsResponse : ResponseType {
        
        private DocumentType[] documentsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Document")]
        public DocumentType[] Documents {
            get {
                return this.documentsField;
            }
            set {
                this.documentsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveDocumentRequest : RequestType {
        
        private DocumentType documentField;
        
        /// <remarks/>
        public DocumentType Document {
            get {
                return this.documentField;
            }
            set {
                this.documentField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveDocumentResponse : ResponseType {
        
        private DocumentType documentField;
        
        /// <remarks/>
        public DocumentType Document {
            get {
                return this.documentField;
            }
            set {
                this.documentField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindClientBlobsRequest : RequestType {
        
        private string userIdField;
        
        private string[] namesField;
        
        /// <remarks/>
        public string UserId {
            get {
                return this.userIdField;
            }
            set {
                this.userIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Name")]
        public string[] Names {
            get {
                return this.namesField;
            }
            set {
                this.namesField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class FindClientBlobsResponse : ResponseType {
        
        private ClientBlobType[] clientBlobsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ClientBlob")]
        public ClientBlobType[] ClientBlobs {
            get {
                return this.clientBlobsField;
            }
            set {
                this.clientBlobsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveClientBlobsRequest : RequestType {
        
        private ClientBlobType[] clientBlobsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ClientBlob")]
        public ClientBlobType[] ClientBlobs {
            get {
                return this.clientBlobsField;
            }
            set {
                this.clientBlobsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class SaveClientBlobsResponse : ResponseType {
        
        private ClientBlobType[] clientBlobsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ClientBlob")]
        public ClientBlobType[] ClientBlobs {
            get {
                return this.clientBlobsField;
            }
            set {
                this.clientBlobsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class LogDataPointsRequest : RequestType {
        
        private DataPointType[] dataPointsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DataPoint")]
        public DataPointType[] DataPoints {
            get {
                return this.dataPointsField;
            }
            set {
                this.dataPointsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://ws.example/schemas/2010-02")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://ws.example/schemas/2010-02", IsNullable=false)]
    public partial class LogDataPointsResponse : ResponseType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void KeepSessionAliveCompletedEventHandler(object sender, KeepSessionAliveCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class KeepSessionAliveCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal KeepSessionAliveCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public KeepSessionAliveResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((KeepSessionAliveResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void LoginCompletedEventHandler(object sender, LoginCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class LoginCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal LoginCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public LoginResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((LoginResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void LogoutCompletedEventHandler(object sender, LogoutCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class LogoutCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal LogoutCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public LogoutResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((LogoutResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void GetUrlCompletedEventHandler(object sender, GetUrlCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class GetUrlCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal GetUrlCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public GetUrlResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((GetUrlResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindClientDataCompletedEventHandler(object sender, FindClientDataCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindClientDataCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindClientDataCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindClientDataResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindClientDataResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindCampusesCompletedEventHandler(object sender, FindCampusesCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindCampusesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindCampusesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindCampusesResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindCampusesResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindClassesCompletedEventHandler(object sender, FindClassesCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindClassesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindClassesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindClassesResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindClassesResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindUsersCompletedEventHandler(object sender, FindUsersCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindUsersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindUsersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindUsersResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindUsersResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindTagsCompletedEventHandler(object sender, FindTagsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindTagsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindTagsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindTagsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindTagsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindTasksCompletedEventHandler(object sender, FindTasksCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindTasksCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindTasksCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindTasksResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindTasksResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveTaskCompletedEventHandler(object sender, SaveTaskCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveTaskCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveTaskCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveTaskResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveTaskResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void DeleteTaskCompletedEventHandler(object sender, DeleteTaskCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class DeleteTaskCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal DeleteTaskCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public DeleteTaskResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DeleteTaskResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindAssignmentsCompletedEventHandler(object sender, FindAssignmentsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindAssignmentsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindAssignmentsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindAssignmentsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindAssignmentsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveAssignmentsCompletedEventHandler(object sender, SaveAssignmentsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveAssignmentsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveAssignmentsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveAssignmentsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveAssignmentsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void DeleteAssignmentsCompletedEventHandler(object sender, DeleteAssignmentsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class DeleteAssignmentsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal DeleteAssignmentsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public DeleteAssignmentsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DeleteAssignmentsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindAssignmentLogsCompletedEventHandler(object sender, FindAssignmentLogsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindAssignmentLogsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindAssignmentLogsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindAssignmentLogsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindAssignmentLogsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveAssignmentLogCompletedEventHandler(object sender, SaveAssignmentLogCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveAssignmentLogCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveAssignmentLogCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveAssignmentLogResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveAssignmentLogResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindAnswersCompletedEventHandler(object sender, FindAnswersCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindAnswersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindAnswersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindAnswersResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindAnswersResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveAnswersCompletedEventHandler(object sender, SaveAnswersCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveAnswersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveAnswersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveAnswersResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveAnswersResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindQuestionMapsCompletedEventHandler(object sender, FindQuestionMapsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindQuestionMapsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindQuestionMapsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindQuestionMapsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindQuestionMapsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveQuestionMapCompletedEventHandler(object sender, SaveQuestionMapCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveQuestionMapCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveQuestionMapCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveQuestionMapResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveQuestionMapResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void DeleteQuestionMapCompletedEventHandler(object sender, DeleteQuestionMapCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class DeleteQuestionMapCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal DeleteQuestionMapCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public DeleteQuestionMapResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DeleteQuestionMapResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindDocumentsCompletedEventHandler(object sender, FindDocumentsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindDocumentsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindDocumentsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindDocumentsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindDocumentsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveDocumentCompletedEventHandler(object sender, SaveDocumentCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveDocumentCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveDocumentCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveDocumentResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveDocumentResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void FindClientBlobsCompletedEventHandler(object sender, FindClientBlobsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FindClientBlobsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal FindClientBlobsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public FindClientBlobsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FindClientBlobsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void SaveClientBlobsCompletedEventHandler(object sender, SaveClientBlobsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SaveClientBlobsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal SaveClientBlobsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public SaveClientBlobsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((SaveClientBlobsResponse)(this.results[0]));
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    public delegate void LogDataPointsCompletedEventHandler(object sender, LogDataPointsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class LogDataPointsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal LogDataPointsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public LogDataPointsResponse Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((LogDataPointsResponse)(this.results[0]));
            }
        }
    }
    
}
