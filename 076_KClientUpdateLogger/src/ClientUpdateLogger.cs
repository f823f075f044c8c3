/*
 * Keeps a file-backed collection of client update records and drives each record from start to
 * completion or failure. SetUpdateStart returns an ID that the other Set methods take; for an ID
 * the collection does not hold, they do nothing. Completion and failure write the entry to the log
 * file. When SendToServerOnUpdateComplete is true they also send it to the server, which removes
 * it from the collection if the send succeeds.
 */
#region Using Directives

using System;

#endregion

namespace KClientUpdateLogger
{
    public class ClientUpdateLogger
    {
        #region Public Properties

        /// <summary>
        /// Gets or sets the flag controlling if the result of client update is sent to the server on end-of-update.
        /// </summary>
        public bool SendToServerOnUpdateComplete { get { return _sendToServerOnUpdateComplete; } set { _sendToServerOnUpdateComplete = value; } }
        private bool _sendToServerOnUpdateComplete = true;

        #endregion

        #region Private Members

        private ClientUpdateLogEntryCollector _collector;
        private string _logFileName;

        #endregion

        #region Constructors


        /// <summary>
        /// Records still held in the collection file are written to the log file and sent to the
        /// server as soon as the collection is loaded.
        /// </summary>
        public ClientUpdateLogger(string collectionFileName, string logFileName)
        {
            if (string.IsNullOrEmpty(collectionFileName))
            {
                throw new ArgumentException("Collection filename cannot be null or empty.", "collectionFileName");
            }

            _collector = new ClientUpdateLogEntryCollector();
            _collector.LoadCollection(collectionFileName);
            _logFileName = logFileName;

            if (_collector.Count > 0)
            {
                _collector.SendToServer(logFileName);
            }
        }

        #endregion

        #region Public Methods

        public string SetUpdateStart(string productName, string productEdition, string productVersion, string serialNumber)
        {
            var entry = new ClientUpdateLogEntry();
            string newEntryId = entry.CreateEntry(productName, productEdition, productVersion, serialNumber);
            // The new ID is not yet in the collection, so Update appends the entry.
            _collector.Update(entry);
            return newEntryId;
        }

        public void SetUpdateComplete(string entryId, string productVersion)
        {
            var entry = _collector.Retrieve(entryId);
            if (entry == null)
            {
                return;
            }

            entry.UpdateEntry(productVersion);
            _collector.Update(entry);

            WriteLogAndUpdateServer(entryId);
        }

        public void SetUpdateFailed(string entryId, string failureReason)
        {
            var entry = _collector.Retrieve(entryId);
            if (entry == null)
            {
                return;
            }

            // Longer reasons are cut to their first 2000 characters, so a 2500-character reason
            // keeps 2000.
            failureReason = failureReason.Length <= 2000 ? failureReason : failureReason.Substring(0, 2000);
            entry.UpdateError(failureReason);
            _collector.Update(entry);

            WriteLogAndUpdateServer(entryId);
        }

        public void SetAdditionalInformation(string entryId, string info)
        {
            var entry = _collector.Retrieve(entryId);
            if (entry == null)
            {
                return;
            }

            entry.UpdateAdditionalInformation(info);
            // Notes only update the stored entry; nothing is logged or sent until completion or
            // failure.
            _collector.Update(entry);
        }

        /// <summary>
        /// With sending on, SendToServer writes the log first and then sends just this entry.
        /// Otherwise the entry is only logged and stays in the collection.
        /// </summary>
        private void WriteLogAndUpdateServer(string entryId = "")
        {
            if (_sendToServerOnUpdateComplete)
            {
                _collector.SendToServer(_logFileName, entryId);
            }
            else
            {
                _collector.WriteToLogFile(_logFileName, entryId);
            }
        }
        #endregion
    }
}
