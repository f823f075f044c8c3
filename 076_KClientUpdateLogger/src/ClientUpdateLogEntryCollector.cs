#region Using Directives

using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Diagnostics;
using SerializableWSRequest;
using FileBackedQueue;
using PribeRex;
using System.Collections.Concurrent;

#endregion

namespace KClientUpdateLogger
{
    /// <summary>
    /// Keeps update records as serialized requests in a file-backed queue, with a map from entry ID
    /// to queue position for lookups.
    /// </summary>
    class ClientUpdateLogEntryCollector
    {
        #region Private Members

        private FBQueue<SWSRequest> _queue;
        /// <summary>
        /// Maps each entry ID to its index in _queue; both must be changed together or lookups
        /// return the wrong record.
        /// </summary>
        private Dictionary<string, int> _entryMap;

        #endregion

        /// <summary>
        /// Gets the number of enrty objects in the collection.
        /// </summary>
        public int Count { get { return (_queue != null) ? _queue.Count : 0; } }

        /// <summary>
        /// Loads the entry collection backed by the supplied file name.
        /// </summary>
        /// <param name="queueFileName">Name of the file backing up the entry collection.</param>
        public void LoadCollection(string queueFileName)
        {
            if (string.IsNullOrEmpty(queueFileName))
            {
                throw new ArgumentException("A queue filename must be specified.", "queueFileName");
            }

            _queue = new FBQueue<SWSRequest>(queueFileName);

            _entryMap = new Dictionary<string, int>();
            // Rebuilds the ID index from the queue file, so positions match the order the records
            // were stored in.
            for (int i = 0; i < _queue.Count; ++i)
            {
                ClientUpdateLogEntry entry = new ClientUpdateLogEntry();
                entry.PopulateFromSwsRequest(_queue.ElementAt(i));
                _entryMap.Add(entry.EntryId, i);
            }
        }

        /// <summary>
        /// Returns the client update entry associated with the supplied ID.
        /// </summary>
        /// <param name="entryId">The ID of the client update entry to be retrieved.</param>
        /// <returns>The client update log entry associated with the supplied ID.</returns>
        public ClientUpdateLogEntry Retrieve(string entryId)
        {
            // An unknown ID gives null, and callers must check for it before use.
            if (!_entryMap.ContainsKey(entryId))
            {
                return null;
            }

            ClientUpdateLogEntry entry = new ClientUpdateLogEntry();
            entry.PopulateFromSwsRequest(_queue.ElementAt(_entryMap[entryId]));
            return entry;
        }

        /// <summary>
        /// Updates the content of the supplied client update log entry.
        /// </summary>
        /// <param name="entry">Entry object supplying the updated contents.</param>
        public void Update(ClientUpdateLogEntry entry)
        {
            if (entry == null)
            {
                throw new ArgumentException("The client update log entry cannot be null.", "entry");
            }
            // An ID not yet in the map is a new record and is appended at the end of the queue.
            if (!_entryMap.ContainsKey(entry.EntryId))
            {
                ReAddToQueue(entry.GenerateSwsRequest(), entry.EntryId);
                return;
            }

            // The queue supports only append and clear, so replacing one record means rewriting
            // every record in the same order.
            SWSRequest[] requests = _queue.ToArray();
            _queue.Clear();
            requests[_entryMap[entry.EntryId]] = entry.GenerateSwsRequest();
            foreach(var req in requests)
            {
                _queue.Enqueue(req);
            }
        }

        /// <summary>
        /// Removes the specified client update log entry from the collection.
        /// </summary>
        /// <param name="entryId">The id of the client update log entry to remove.</param>
        public void Remove(string entryId)
        {
            Stopwatch sw = Stopwatch.StartNew();
            if (!_entryMap.ContainsKey(entryId))
            {
                return;
            }
            SWSRequest[] requests = _queue.ToArray();
            while (_queue.Count > 0) _queue.Dequeue(); // FBQueue writes Dequeue to its file, not Clear

            // Rewritten records get new positions from ReAddToQueue, so indexes of entries after
            // the removed one move down by one.
            foreach (SWSRequest req in requests)
            {
                if (req.Arguments[0] == entryId)
                {
                    // Skip the serialized object containing the entry
                    continue;
                }
                ReAddToQueue(req, req.Arguments[0]);
            }
            _entryMap.Remove(entryId);
            sw.Stop();
            Console.WriteLine("Elapsed time for removal : {0}", sw.ElapsedMilliseconds);
        }

        /// <summary>
        /// Writes all the contents in the collection to the specified log file and clears the collection.
        /// </summary>
        /// <param name="logFileName">Name of the log file where to write the contents in the collection.</param>
        /// <param name="entryId">ID of the particular entry to write into the logfile.</param>
        public void WriteToLogFile(string logFileName, string entryId = "")
        {
            if (string.IsNullOrEmpty(logFileName))
            {
                throw new ArgumentException("The logfile name cannot be empty.", "logFileName");
            }

            List<string> entries = new List<string>();

            List<string> keys;
            if (!string.IsNullOrEmpty(entryId))
            {
                keys = new List<string>();
                keys.Add(entryId);
            }
            else
            {
                keys = _entryMap.Keys.ToList();
            }

            foreach (var key in keys)
            {
                var entry = Retrieve(key);
                // Entries already written, and an ID the collection does not hold, are skipped, so
                // repeated calls do not duplicate lines in the log file.
                if (entry != null && !entry.LogFileEntryGenerated)
                {
                    entries.Add(entry.ToLogEntry());
                    // Stores the record with its flag now set, so it is not logged again after a
                    // restart.
                    Update(entry);
                }
            }
            if (entries.Count > 0)
            {
                try
                {
                    File.AppendAllLines(logFileName, entries);
                }
                catch (IOException)
                {
                }
            }
        }

        /// <summary>
        /// Sends the contents of the queue to the Server.
        /// </summary>
        public void SendToServer(string logFileName = "", string entryId = "")
        {
            if (!string.IsNullOrEmpty(logFileName))
            {
                WriteToLogFile(logFileName, entryId);
            }
            var accessManager = K3000Access.GetInstance();
            if (accessManager == null)
            {
                return;
            }
            bool useEntryId = !string.IsNullOrEmpty(entryId);
            var dataPointRequest = new List<IxvaTec.LORNETIXClientUpdateDataPoint>();
            if (useEntryId)
            {
                dataPointRequest.Add(Retrieve(entryId));
            }
            else
            {
                for (var i = 0; i < _queue.Count; ++i)
                {
                    dataPointRequest.Add(ElementAt(i));
                }
            }
            // Entries are dropped only when the server accepts them; otherwise they stay queued
            // for the next send.
            if (accessManager.LogClientUpdateDataPoint(dataPointRequest.ToArray()))
            {
                if (useEntryId)
                {
                    Remove(entryId);
                }
                else
                {
                    while (_queue.Count > 0) _queue.Dequeue(); // FBQueue writes Dequeue to its file, not Clear
                    _entryMap.Clear();
                }
            }
        }

        /// <summary>
        /// Retrieves the client update log entry from the queue at the specified index.
        /// </summary>
        /// <param name="index">Index from where to retrieve the client update log entry.</param>
        /// <returns>Client update log entry from the queue.</returns>
        public ClientUpdateLogEntry ElementAt(int index)
        {
            if (index < 0 || index > _entryMap.Keys.Count - 1)
            {
                throw new ArgumentOutOfRangeException("index");
            }
            return Retrieve(_entryMap.Keys.ElementAt(index));
        }

        /// <summary>
        /// Appends the request and records its position as the last index of the queue.
        /// </summary>
        private void ReAddToQueue(SWSRequest req, string entryId)
        {
            _queue.Enqueue(req);
            _entryMap[entryId] = _queue.Count - 1;
        }
    }
}
