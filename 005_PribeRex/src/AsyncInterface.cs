/*
 * Exposes a remoting object whose methods turn each operation into an SWSRequest and append it to
 * the shared K3000Access.theQueue. Nothing here calls the web service: the AsyncAccess worker
 * later peeks, dispatches and dequeues these requests in queue order. Each method first refuses to
 * work without a queue, then builds its argument list in the positions the worker reads, mostly
 * with the session ID at index 0. Callers return as soon as the request is queued and learn
 * nothing about whether the later web service call succeeds.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using SerializableWSRequest;
using IxvaTec.Logging;

namespace PribeRex
{
    /// <summary>
    /// Deriving from MarshalByRefObject means remote callers hold a proxy, and every call runs in
    /// this process against its queue.
    /// </summary>
    public class AsyncInterface : MarshalByRefObject
    {
        //.............checkqueue status
        public bool IsQueueEmpty()
    {
        // QueueExists is called twice, once here for the log and once for the result, so the
        // logged value and the returned value can differ if the queue changes in between.
        Logger.LogInfo("AsyncInterface.IsQueueEmpty - {0}", K3000Access.theQueue.QueueExists().ToString());

        // Returns the inverse of QueueExists, the same test the worker makes before it peeks.
        return !K3000Access.theQueue.QueueExists();
    }

        public void UpdatePreferences(string i_sUserSessionID, string i_sNewPreferences)
        {
            // Throws before building anything, so the caller learns at once that nothing was
            // queued; a remote caller receives this exception too.
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Session ID at index 0, preferences at index 1; the worker needs at least these two
            // elements for this type.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sNewPreferences);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdatePreferences, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void UpdatePageInfo(string i_sUserSessionID, string i_sNewPreferences)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Same two-element layout as UpdatePreferences; the worker sends index 1 to the
            // proxy's UpdatePageInfo.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sNewPreferences);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdatePageInfo, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void UpdateLocalPageInfo(string i_sUserSessionID, string i_sNewPreferences)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Same two-element layout; the worker sends index 1 to UpdateLocalPageInfo.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sNewPreferences);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdateLocalPageInfo, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void UpdateWordList(string i_sUserSessionID, string i_sWordListName, string i_sWordList)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Logs only the session and list name, never the list content.
            Logger.LogInfo("K3000Access.AsyncInterface.UpdateWordList - Session: {0}, update word list: {1}", i_sUserSessionID, i_sWordListName);
            
            // Three elements: the worker checks for more than two and sends only index 2, the list
            // content.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sWordListName);
            arguments.Add(i_sWordList);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdateWordList, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void CreateWordList(string i_sUserSessionID, string i_sWordListName, string i_sWordList)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.CreateWordList - Session: {0}, create word list: {1}", i_sUserSessionID, i_sWordListName);
            
            // Always three elements, so the worker's count check passes even when a value is null.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sWordListName);
            arguments.Add(i_sWordList);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_CreateWordList, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void DeleteWordList(string i_sUserSessionID, string i_sWordListName)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.DeleteWordList - Session: {0}, delete word list: {1}", i_sUserSessionID, i_sWordListName);

            // Two elements; the worker sends the name at index 1.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sWordListName);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_DeleteWordList, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void RenameWordList(string i_sUserSessionID, string i_sOldName, string i_sNewName)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.RenameWordList - Session: {0}, rename word list: {1} to {2}", i_sUserSessionID, i_sOldName, i_sNewName);

            // Old name at index 1 and new name at index 2, the order in which the worker passes
            // them to RenameWordList.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sOldName);
            arguments.Add(i_sNewName);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_RenameWordList, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void UpdateModUIToolbarSet(string i_sUserSessionID, string i_sModUIToolbarSetName, string i_sModUIToolbarSet)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.UpdateModUIToolbarSet - Session: {0}, update MODUIToolbarSet: {1}", i_sUserSessionID, i_sModUIToolbarSetName);

            // Three elements; the worker sends only index 2, the toolbar set content, and not the
            // name.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sModUIToolbarSetName);
            arguments.Add(i_sModUIToolbarSet);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdateModUIToolbarSet, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void CreateModUIToolbarSet(string i_sUserSessionID, string i_sModUIToolbarSetName, string i_sModUIToolbarSet)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.CreateModUIToolbarSet - Session: {0}, create MODUIToolbarSet: {1}", i_sUserSessionID, i_sModUIToolbarSetName);

            // Same layout as the update; the worker again sends only index 2.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sModUIToolbarSetName);
            arguments.Add(i_sModUIToolbarSet);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_CreateModUIToolbarSet, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void DeleteModUIToolbarSet(string i_sUserSessionID, string i_sModUIToolbarSetName)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.DeleteModUIToolbarSet - Session: {0}, delete MODUIToolbarSet: {1}", i_sUserSessionID, i_sModUIToolbarSetName);

            // Two elements; the worker sends the name at index 1.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sModUIToolbarSetName);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_DeleteModUIToolbarSet, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void RenameModUIToolbarSet(string i_sUserSessionID, string i_sOldName, string i_sNewName)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            Logger.LogInfo("K3000Access.AsyncInterface.RenameModUIToolbarSet - Session: {0}, rename MODUIToolbarSet: {1} to {2}", i_sUserSessionID, i_sOldName, i_sNewName);

            // Old name at index 1, new name at index 2, passed in that order by the worker.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sOldName);
            arguments.Add(i_sNewName);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_RenameModUIToolbarSet, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void UpdateOCRCorrections(string i_sUserSessionID, string i_sNewCorrections)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Two elements; the worker sends index 1 as the corrections.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sNewCorrections);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdateOCRCorrections, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void UpdatePronunciations(string i_sUserSessionID, string i_sVoiceEngine, string i_sNewPronunciations)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Voice engine at index 1 and pronunciations at index 2; the worker requires all three
            // elements but sends only index 2.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sVoiceEngine);
            arguments.Add(i_sNewPronunciations);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_UpdatePronunciations, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void CreateToolbarSet(string i_sUserSessionID, string i_sToolbarSetName, string i_sToolbarSet)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Unlike the ModUI toolbar set, both the name at index 1 and the content at index 2
            // are sent by the worker.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sToolbarSetName);
            arguments.Add(i_sToolbarSet);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_CreateToolbarSet, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        public void DeleteToolbarSet(string i_sUserSessionID, string i_sToolbarSetName)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Two elements; the worker sends the name at index 1.
            List<string> arguments = new List<string>();
            arguments.Add(i_sUserSessionID);
            arguments.Add(i_sToolbarSetName);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_DeleteToolbarSet, arguments);

            K3000Access.theQueue.Enqueue(req);
        }

        /// <summary>
        /// Carries no session ID: index 0 is the data point ID. The worker does not send each point
        /// on its own but adds the whole list to a batch.
        /// </summary>
        public void LogDataPoint(string i_sDPID, string i_ActionID, string i_AssignmentID, string i_DocumentID,
                                  string i_Time, List<string> i_Arguments)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // Five fixed fields first, then the extras in order, so the list always has 5 plus
            // i_Arguments.Count entries and always passes the worker's check for at least five.
            // Example: two extras give seven entries.
            List<string> arguments = new List<string>();

            arguments.Add(i_sDPID);
            arguments.Add(i_ActionID);
            arguments.Add(i_AssignmentID);
            arguments.Add(i_DocumentID);
            arguments.Add(i_Time);

            // A null i_Arguments makes Count throw ArgumentNullException, and nothing is queued.
            int argumentsCount = i_Arguments.Count();
            for (int i = 0; i < argumentsCount; ++i)
            {
                arguments.Add(i_Arguments[i]);
            }

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_LogDataPoint, arguments);
            K3000Access.theQueue.Enqueue(req);
        }

        /// <summary>
        /// The worker has no case for this type: it is marked handled and dequeued without any
        /// proxy call.
        /// </summary>
        public void SetSessionID(string i_SessionID)
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            List<string> arguments = new List<string>();
            arguments.Add(i_SessionID);

            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_SetSessionID, arguments);
            K3000Access.theQueue.Enqueue(req);
        }

        /// <summary>
        /// Puts Stop behind every request already queued, so the worker sends those first, then
        /// flushes its data points. Requests enqueued after Stop are not processed by that worker.
        /// </summary>
        public void StopServiceApp()
        {
            if (K3000Access.theQueue == null)
                throw new ApplicationException("No file backing the web service request queue.");

            // An empty list is enough: the worker needs no arguments for Stop, and its session ID
            // becomes an empty string.
            List<string> arguments = new List<string>();
            SWSRequest req = new SWSRequest(WSRequestEnum.WSR_Stop, arguments);
            K3000Access.theQueue.Enqueue(req);
        }

    }
}
