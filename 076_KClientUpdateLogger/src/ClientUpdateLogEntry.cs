/*
 * Models one client update as a record that moves from start to completion or failure, with
 * optional notes, and converts it both ways to a request whose argument list is its serialized
 * form. CreateEntry must run first, since it assigns the ID and start time that the other methods
 * and the collector's lookups rely on. UpdateEntry, UpdateError and UpdateAdditionalInformation
 * change fields and clear LogFileEntryGenerated, while ToLogEntry sets it. GenerateSwsRequest and
 * PopulateFromSwsRequest share one positional layout: twelve fixed arguments, then up to two
 * prefixed optional ones.
 */
#region Using Directives

using IxvaTec;
using Microsoft.Win32;
using SerializableWSRequest;
using System;
using System.Collections.Generic;

#endregion

namespace KClientUpdateLogger
{
    class ClientUpdateLogEntry : LORNETIXClientUpdateDataPoint
    {
        #region Private Constants

        /// <summary>
        /// Number of fixed positional arguments, indices 0 to 11, that GenerateSwsRequest always
        /// emits; anything beyond them is optional and carries a prefix.
        /// </summary>
        private const int MIN_ARG_COUNT = 12;
        /// <summary>
        /// Prefixes tag the optional trailing arguments so PopulateFromSwsRequest can tell them
        /// apart when only one of the two is present.
        /// </summary>
        private const string FAILURE_REASON_PREAMBLE = "FailureReason:";
        private const string ADDITIONAL_INFO_PREABLE = "AdditionalInfo:";

        #endregion

        #region Public Properties

        /// <summary>
        /// Indicates whether a log file entry has been created for the object.
        /// </summary>
        public bool LogFileEntryGenerated { get; private set; }

        #endregion

        #region Public Functions

        /// <summary>
        /// Generates a new log entry starting with the supplied details. Returns the
        /// internally generated ID for the object.
        /// </summary>
        /// <param name="productName">Name of the product being updated.</param>
        /// <param name="productEdition">Edition of the product being updated.</param>
        /// <param name="productVersion">Current version of the client product before update</param>
        /// <param name="productSerialNumber">Product serial number.</param>
        /// <returns>The unique update action entry ID that can be used to update the object.</returns>
        public string CreateEntry(string productName, string productEdition, string productVersion, string productSerialNumber)
        {
            // Nulls are rejected because each value becomes a fixed argument of the serialized
            // request; empty strings are accepted.
            if (productName == null)
            {
                throw new ArgumentException("The product name cannot be null.", "productName");
            }
            if (productEdition == null)
            {
                throw new ArgumentException("The product edition cannot be null.", "productEdition");
            }
            if (productVersion == null)
            {
                throw new ArgumentException("The product version cannot be null.", "productVersion");
            }
            if (productSerialNumber == null)
            {
                throw new ArgumentException("The product serial number cannot be null.", "productSerialNumber");
            }

            // A fresh GUID is made on every call, so calling CreateEntry again on the same object
            // starts a new identity, and the collector files the entry under that new ID.
            EntryId = Guid.NewGuid().ToString();

            ProductName = productName;
            ProductEdition = productEdition;
            CurrentProductVersion = productVersion;
            // Stays empty until UpdateEntry supplies the new version.
            UpdatedProductVersion = string.Empty;
            ProductSerialNumber = productSerialNumber;

            // Registry.GetValue returns the supplied default when the value is missing under an
            // existing key.
            OsName = (Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "ProductName", "Unknown")).ToString();

            var major = string.Format("{0}", Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentMajorVersionNumber", "0"));
            var minor = string.Format("{0}", Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentMinorVersionNumber", "0"));
            string osVersion = string.Format("{0}.{1}", major, minor);
            // A system without the major and minor number values yields "0.0" here, so the
            // CurrentVersion string is read instead.
            if(osVersion.Equals("0.0", StringComparison.OrdinalIgnoreCase))
            {
                osVersion = string.Format("{0}", Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentVersion", "0.0"));
            }
            // The build number is appended: with major 10, minor 0 and build 12345 the result is
            // "10.0.12345".
            OsVersion = string.Format("{0}.{1}", osVersion, Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "CurrentBuildNumber", "0"));

            OsArchitecture = Environment.Is64BitOperatingSystem ? "64Bit" : "32Bit" ;

            // Local time, serialized later as a file time; it is also the lower bound that
            // GenerateSwsRequest uses to decide whether a completion time counts.
            StartedDateTime = DateTime.Now;
            // Cleared so that the collector's WriteToLogFile, which skips entries already marked
            // as written, logs this state.
            LogFileEntryGenerated = false;

            return EntryId;
        }

        /// <summary>
        /// Sets the log entry about the client update entry contained in this object.
        /// </summary>
        /// <param name="productVersion">The new product version.</param>
        public void UpdateEntry(string productVersion)
        {
            if (string.IsNullOrEmpty(productVersion))
            {
                throw new ArgumentException("The updated product version must be specified.", "productVersion");
            }

            // UpdateEntry and UpdateError both overwrite CompletedDateTime, so the later call sets
            // the completion time.
            UpdatedProductVersion = productVersion;
            CompletedDateTime = DateTime.Now;
            // Each change clears the flag again, so the changed entry is written to the log once
            // more.
            LogFileEntryGenerated = false;
        }

        /// <summary>
        /// Initializes the failure state of the object.
        /// </summary>
        /// <param name="failureReason">The reason for failure.</param>
        public void UpdateError(string failureReason)
        {
            if (string.IsNullOrEmpty(failureReason))
            {
                throw new ArgumentException("The failure reason must be specified.", "failureReason");
            }

            FailureReason = failureReason;
            CompletedDateTime = DateTime.Now;
            LogFileEntryGenerated = false;
        }

        /// <summary>
        /// Update the additional information in the entry record.
        /// </summary>
        /// <param name="info">Line of information to be added to the client update entry.</param>
        public void UpdateAdditionalInformation(string info)
        {
            // Joins the new text to any existing text with a comma: "a" followed by "b" gives
            // "a,b", while a null or empty start gives just "b".
            AdditionalInformation = string.Format("{0}{1}{2}", string.IsNullOrEmpty(AdditionalInformation) ? string.Empty : AdditionalInformation, 
                                                               string.IsNullOrEmpty(AdditionalInformation) ? string.Empty : ",", 
                                                               info);
            LogFileEntryGenerated = false;
        }

        /// <summary>
        /// Creates an SWSRequest object from an object containing a client update log entry.
        /// </summary>
        /// <returns>SWSRequest object.</returns>
        public SWSRequest GenerateSwsRequest()
        {
            // The order of the adds is the contract that PopulateFromSwsRequest reads back by
            // index.
            List<string> args = new List<string>();

            args.Add(EntryId);
            args.Add(OsName); 
            args.Add(OsVersion);
            args.Add(OsArchitecture);
            args.Add(ProductName);
            args.Add(ProductEdition);
            args.Add(CurrentProductVersion);
            args.Add(UpdatedProductVersion);
            args.Add(ProductSerialNumber);
            // File times are 64-bit counts written as decimal text; the reading side parses them
            // with Int64.Parse and DateTime.FromFileTime.
            args.Add(StartedDateTime.ToFileTime().ToString());
            // A completion time earlier than the start is sent as an empty string. This includes
            // DateTime.MinValue, which the reading side produces from an empty field, so an
            // unfinished update stays empty across round trips.
            args.Add((CompletedDateTime >= StartedDateTime) ? CompletedDateTime.ToFileTime().ToString() : string.Empty);
            // Boolean.Parse on the reading side ignores case, so these uppercase forms parse back.
            args.Add(LogFileEntryGenerated ? "TRUE" : "FALSE");
            // Optional arguments follow in a fixed order, failure reason first, giving 12, 13 or
            // 14 arguments in all.
            if (!string.IsNullOrEmpty(FailureReason))
            {
                args.Add(FAILURE_REASON_PREAMBLE + FailureReason);
            }
            if (!string.IsNullOrEmpty(AdditionalInformation))
            {
                args.Add(ADDITIONAL_INFO_PREABLE + AdditionalInformation);
            }

            return new SWSRequest(WSRequestEnum.WS_CLIENT_UPDATE_LOG, args);
        }

        /// <summary>
        /// Populates an object of the Client Update Record from an SWSRequest object.
        /// </summary>
        /// <param name="request">Object containing an SWSRequest with client update record arguments.</param>
        public void PopulateFromSwsRequest(SWSRequest request)
        {
            if (request == null)
            {
                throw new ArgumentException("The source request cannot be null.", "request");
            }

            if (request.WSRequest != WSRequestEnum.WS_CLIENT_UPDATE_LOG)
            {
                throw new ArgumentException("The request has an incorrect WSRequestEnum value.");
            }

            // Fewer than twelve arguments cannot fill the fixed layout read below.
            if(request.Arguments.Count < MIN_ARG_COUNT)
            {
                throw new InvalidOperationException(string.Format("The number of arguments ({0}) contained in the supplied request is less than the minimum required {1}.", request.Arguments.Count, MIN_ARG_COUNT));
            }

            EntryId = request.Arguments[0];
            OsName = request.Arguments[1];
            OsVersion = request.Arguments[2];
            OsArchitecture = request.Arguments[3];
            ProductName = request.Arguments[4];
            ProductEdition = request.Arguments[5];
            CurrentProductVersion = request.Arguments[6];
            // A null version becomes empty, the same value CreateEntry stores before completion.
            UpdatedProductVersion = (request.Arguments[7] == null) ? string.Empty : request.Arguments[7];
            ProductSerialNumber = request.Arguments[8];
            StartedDateTime = DateTime.FromFileTime(Int64.Parse(request.Arguments[9]));
            // An empty field means the update has not completed; DateTime.MinValue keeps it
            // earlier than any start time, so GenerateSwsRequest writes it as empty again.
            CompletedDateTime = (string.IsNullOrEmpty(request.Arguments[10])) ? DateTime.MinValue : DateTime.FromFileTime(Int64.Parse(request.Arguments[10]));
            LogFileEntryGenerated = Boolean.Parse(request.Arguments[11]);

            if (request.Arguments.Count >= 13)
            {
                var firstOptionalArg = (request.Arguments.Count >= 13) ? request.Arguments[MIN_ARG_COUNT] : string.Empty;

                // Index 12 may hold either optional field, so it is tested by prefix; Replace then
                // strips the prefix text.
                if (firstOptionalArg.StartsWith(FAILURE_REASON_PREAMBLE))
                {
                    FailureReason = firstOptionalArg.Replace(FAILURE_REASON_PREAMBLE, string.Empty);
                }
                if (firstOptionalArg.StartsWith(ADDITIONAL_INFO_PREABLE))
                {
                    AdditionalInformation = firstOptionalArg.Replace(ADDITIONAL_INFO_PREABLE, string.Empty);
                }
                // Index 13 is read only when there are exactly fourteen arguments; with thirteen
                // this stays empty and the prefix test below fails.
                var secondOptionalArg = (request.Arguments.Count == MIN_ARG_COUNT + 2) ? request.Arguments[MIN_ARG_COUNT + 1] : string.Empty;
                if (secondOptionalArg.StartsWith(ADDITIONAL_INFO_PREABLE))
                {
                    AdditionalInformation = secondOptionalArg.Replace(ADDITIONAL_INFO_PREABLE, string.Empty);
                }
            }
        }

        /// <summary>
        /// Converts the entry object's data into a log entry.
        /// </summary>
        /// <param name="format">Format of log-entry to be generated.</param>
        /// <returns>A log entry string in the required format.</returns>
        public string ToLogEntry(string format = null)
        {
            // When no format is given, the default numbers its placeholders from {2}, because {0}
            // and {1} are prefixed below for the date and time of writing.
            if (string.IsNullOrEmpty(format))
            {
                // {2} is the ID, {3} to {10} are the OS and product fields, {11} and {12} the
                // start and completion times, {13} the failure reason and {14} the additional
                // information; a custom format receives the same argument order.
                format = "Client update entry: ID {2}, OS {3} OSVer {4} OSArct {5} ProdName {6} ProdEdition {7} CurrentProdV {8} UpdatedProdVer {9} ProdSN {10} UpdateStart {11} UpdateComplete {12}";
                if (!string.IsNullOrEmpty(FailureReason))
                {
                    format += " FailureReason {13}";
                }
                if (!string.IsNullOrEmpty(AdditionalInformation))
                {
                    format += " AdditionalInfo {14}";
                }
            }
            // Also prepended to a custom format, so a caller's format must number its entry
            // placeholders from {2}.
            format = "{0}\t{1}\t: " + format;

            // Marks the entry as logged; the collector keeps this mark by storing the entry again
            // with Update straight after.
            LogFileEntryGenerated = true;

            return string.Format(format,
                                DateTime.Now.ToString("yyyyMMdd"),
                                DateTime.Now.ToString("HH:mm:ss"),
                                EntryId,
                                OsName, OsVersion, OsArchitecture, ProductName, ProductEdition, CurrentProductVersion, UpdatedProductVersion, ProductSerialNumber,
                                StartedDateTime, CompletedDateTime, FailureReason, AdditionalInformation);
        }

        #endregion
    }
}
