/*
 * Drains the shared K3000Access.theQueue on a BackgroundWorker thread and turns each queued
 * SWSRequest into a call on the IWebServiceApi proxy. Constructing an AsyncAccess stores the proxy
 * in a static field and starts the worker at once, so the queue must already be usable when the
 * constructor runs. Each loop pass peeks the head request, dispatches it by type, and removes it
 * only if the dispatch did not throw, so a failing request is retried on later passes. Data point
 * requests are not sent one at a time: they are gathered in a local list and sent in batches. A
 * Stop request sends whatever batch remains and ends the loop.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;
using System.ComponentModel;
using WebServiceProxy;
using SerializableWSRequest;
using System.Diagnostics;
using IxvaTec.Logging;

namespace PribeRex
{
    class AsyncAccess
    {
        /// <summary>
        /// Static, so every instance shares one proxy; creating a second AsyncAccess replaces it
        /// for a worker that is already running.
        /// </summary>
        private static IWebServiceApi s_WebServiceProxy;
        /// <summary>
        /// Static like the proxy: a new instance replaces it, and any running loop then reads
        /// CancellationPending from whichever worker the field now holds.
        /// </summary>
        private static BackgroundWorker m_BW;
        /// <summary>
        /// Public and volatile so other threads can read it; it is true only between entry to
        /// BW_DoWork and its finally block.
        /// </summary>
        public volatile static bool ThreadRunning = false;
        /// <summary>
        /// Set by Stop to end the loop; cleared when a worker starts, so a later instance's worker
        /// runs.
        /// </summary>
        private static volatile bool m_bStopLoop = false;
        
        /// <summary>
        /// Stores the proxy before starting the worker, because BW_DoWorkCore reads
        /// s_WebServiceProxy from the worker thread as soon as it handles a request.
        /// </summary>
        public AsyncAccess(IWebServiceApi i_WSP)
        {
            s_WebServiceProxy = i_WSP;
            StartBackgroundWorker();
        }
        
        /// <summary>
        /// Creates a fresh worker on each call and enables cancellation, so a CancelAsync call on
        /// m_BW is seen by the loop's CancellationPending check.
        /// </summary>
        private void StartBackgroundWorker()
        {
            m_BW = new BackgroundWorker();
            m_BW.WorkerSupportsCancellation = true;
            m_BW.DoWork += new DoWorkEventHandler(BW_DoWork);
            // Cleared before RunWorkerAsync, so the new worker cannot read a stale true left by an
            // earlier Stop and exit on its first check.
            m_bStopLoop = false;
            m_BW.RunWorkerAsync();
        }
        
        /// <summary>
        /// Any exception escaping the loop is logged here and not rethrown, and the finally block
        /// sets ThreadRunning back to false however the loop ends.
        /// </summary>
        private void BW_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {
                ThreadRunning = true;
                BW_DoWorkCore(sender, e);
            }
            catch (Exception ex)
            {
                Logger.LogInfo("AsyncAccess.BW_DoWork - Caught unhandled exception " + ex.ToString());
            }
            finally
            {
                ThreadRunning = false;
            }
        }
        
        /// <summary>
        /// Each pass checks for cancellation, peeks the head request, dispatches it, sends the data
        /// point batch when due, then dequeues on success. The batch list and its stopwatch are
        /// locals, so unsent points exist only as long as this worker runs.
        /// </summary>
        private void BW_DoWorkCore(object sender, DoWorkEventArgs e)
        {
            Logger.LogInfo("AsyncAccess.BW_DoWork - Queue size {0}.", K3000Access.theQueue.Count);
            
            // Accumulators for data point logging. When number of accumulated data points
            // reaches a certain treshold, send the datapoints to the server as a batch.
            List<List<string>> accumulatedDataPoints = new List<List<string>>();
            // Measures time since the first data point of the current batch; it is started by that
            // point and reset after each send.
            Stopwatch dataAccumulateTimer = new Stopwatch();
            
            // Set true by a Stop request or by cancellation; because the flag is static,
            // StartBackgroundWorker clearing it also affects a loop that is already running.
            while (!m_bStopLoop)
            {
                // Check to see if cancel was requested.
                if (m_BW.CancellationPending)
                {
                    Logger.LogInfo("AsyncAccess.BW_DoWork - Cancellation");
                    m_bStopLoop = true;
                    break;
                }

                // When QueueExists is false the else branch sleeps 1000 ms and the end of the pass
                // adds 100 ms, so an idle worker polls about every 1.1 s.
                if (K3000Access.theQueue.QueueExists())
                {
                    // Peek leaves the request at the head; it is removed only at the end of the
                    // pass, so a call that throws leaves it in place to be tried again.
                    SWSRequest Command = K3000Access.theQueue.Peek();

                    // A null head is neither handled nor dequeued; the loop sleeps 100 ms and
                    // peeks again.
                    if (Command != null)
                    {
                        Logger.LogInfo("AsyncAccess.BW_DoWork - start processing for request: {0}", Command.WSRequest);

                        List<string> args = Command.Arguments;
                        int parameterCount = args.Count();
                        // Empty when the request has no arguments, as for Stop. For LogDataPoint
                        // the first element is the data point ID, and that is what the catch block
                        // records as UserID.
                        string userSessionID = (parameterCount > 0 ? args[0] : string.Empty);

                        // bRequestHandled only records whether there were enough arguments;
                        // bDequeueRequest is cleared only when a call throws.
                        bool bRequestHandled = false;
                        bool bDequeueRequest = true;

                        #region  HandleWebServiceRequests

                        try
                        {
                            switch (Command.WSRequest)
                            {
                                case WSRequestEnum.WSR_UpdatePageInfo:
                                    // A count above 1 means the session ID at index 0 plus the
                                    // payload at index 1.
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdatePageInfo(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_UpdateLocalPageInfo:
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdateLocalPageInfo(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_UpdatePreferences:
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdatePreferences(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_UpdateWordList:
                                    // Needs three elements, but only args[2], the list content, is
                                    // sent; the name at args[1] is not passed to the proxy.
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdateWordList(userSessionID, args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_CreateWordList:
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.CreateWordList(userSessionID, args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_UpdateOCRCorrections:
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdateOCRCorrections(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_UpdatePronunciations:
                                    // In the order AsyncInterface builds, args[1] holds the voice
                                    // engine; only args[2], the pronunciations, is sent.
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdatePronunciations(userSessionID, args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_DeleteWordList:
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.DeleteWordList(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_RenameWordList:
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        // Old and new names are passed in that order from args[1]
                                        // and args[2].
                                        s_WebServiceProxy.RenameWordList(userSessionID, args[1], args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_CreateToolbarSet:
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.CreateToolbarSet(userSessionID, args[1], args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_DeleteToolbarSet:
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.DeleteToolbarSet(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_UpdateModUIToolbarSet:
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.UpdateModUIToolbarSet(userSessionID, args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_CreateModUIToolbarSet:
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.CreateModUIToolbarSet(userSessionID, args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_DeleteModUIToolbarSet:
                                    if (parameterCount > 1)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.DeleteModUIToolbarSet(userSessionID, args[1]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_RenameModUIToolbarSet:
                                    if (parameterCount > 2)
                                    {
                                        bRequestHandled = true;
                                        s_WebServiceProxy.RenameModUIToolbarSet(userSessionID, args[1], args[2]);
                                    }
                                    break;
                                case WSRequestEnum.WSR_LogDataPoint:
                                    // The five fixed fields built by AsyncInterface.LogDataPoint
                                    // come first; the whole argument list, extras included, is
                                    // stored as one entry of the batch.
                                    if (parameterCount >= 5)
                                    {
                                        bRequestHandled = true;
                                        accumulatedDataPoints.Add(args);
                                        // Start a timer on the firts incoming data point
                                        if (!dataAccumulateTimer.IsRunning)
                                        {
                                            dataAccumulateTimer.Start();
                                        }
                                    }
                                    break;
                                // Stop and any type without its own case, such as
                                // WSR_SetSessionID, are marked handled with no proxy call; the
                                // work for Stop is done after the switch.
                                case WSRequestEnum.WSR_Stop:
                                default:
                                    bRequestHandled = true;
                                    break;
                            }
                            // Too few arguments is only logged: bDequeueRequest stays true, so the
                            // request is dropped rather than retried.
                            if (!bRequestHandled)
                            {
                                Logger.LogWarning("AsyncAccess.BW_DoWork - Request {0} failed for insuffiencient number of arguments: {1}", Command.WSRequest, parameterCount);
                            }
                        }
                        catch (Exception ex)
                        {
                            // Adds context for the log entry; the exception is not rethrown, so
                            // the loop carries on.
                            ex.Data.Add("WSRequestType", Command.WSRequest.ToString());
                            ex.Data.Add("ArgCount", parameterCount);
                            ex.Data.Add("UserID", userSessionID);
                            Logger.LogException("AsyncAccess.BW_DoWork - Handle Request Error:", ex);
                            // Keeps the request at the head so the next pass peeks and sends it
                            // again; there is no limit on the number of attempts.
                            bDequeueRequest = false;

                            // With the 100 ms sleep at the end of the pass, a request that keeps
                            // failing is retried about every 1.1 s.
                            System.Threading.Thread.Sleep(1000);
                        }

                        
                        #endregion

                        // The send check runs only while a data point request is processed, so the
                        // five-minute rule takes effect on the next point after the limit, not on
                        // its own. Example: points at 0 s, 60 s and 400 s; at 400 s the stopwatch
                        // reads about 400000 ms, so all three are sent with reason Time. Under
                        // steady traffic the 20th point sends a batch of 20 with reason Count.
                        if (Command.WSRequest == WSRequestEnum.WSR_LogDataPoint)
                        {
                            //if accumulation count has reached the treshold (say 20); or the accumulation time has expired, 
                            // transmit the data, clear the accumulator and reset the timer

                            if (accumulatedDataPoints.Count >= 20 ||
                                (accumulatedDataPoints.Count > 0 && dataAccumulateTimer.ElapsedMilliseconds > 300000)) // 5 min in ms
                            {
                                Logger.LogInfo("AsyncAccess.BW_DoWork - sending {0} accumulated Log Data Points. Reason: {1}", accumulatedDataPoints.Count,
                                                accumulatedDataPoints.Count >= 20 ? "Count" : "Time");

                                // This call sits outside the inner try: an exception here reaches
                                // the catch in BW_DoWork, which ends the worker with the batch
                                // unsent and the request still queued.
                                s_WebServiceProxy.LogDataPoints(accumulatedDataPoints);
                                accumulatedDataPoints.Clear();
                                // Reset both stops and zeroes the stopwatch, so the next data
                                // point starts a new five-minute window.
                                dataAccumulateTimer.Reset();
                            }
                        }

                        Logger.LogInfo("AsyncAccess.BW_DoWork - end processing for request: {0}", Command.WSRequest);

                        // Stop flushes whatever data points remain; K3000Access.Logout logs out
                        // once the worker has stopped. It is checked after the switch, so a Stop
                        // request is handled even though its case makes no call.
                        if (Command.WSRequest == WSRequestEnum.WSR_Stop)
                        {
                            Logger.LogInfo("AsyncAccess.BW_DoWork - WSR_STOP processing start");

                            // Sent whatever its size or age; this is the only path that sends a
                            // batch under 20 points that has not reached five minutes.
                            if (accumulatedDataPoints.Count > 0)
                            {
                                Logger.LogInfo("AsyncAccess.BW_DoWork - sending remaining {0} Log Data Points",
                                    accumulatedDataPoints.Count);

                                s_WebServiceProxy.LogDataPoints(accumulatedDataPoints);
                            }

                            // The loop ends after this pass, once the Stop request has been
                            // dequeued and the closing 100 ms sleep has run.
                            m_bStopLoop = true;

                            Logger.LogInfo("AsyncAccess.BW_DoWork - WSR_STOP processing done");
                        }


                        Logger.LogInfo("AsyncAccess.BW_DoWork - bDequeueRequest = {0}, QueueSize {1}", bDequeueRequest.ToString(), K3000Access.theQueue.Count.ToString());


                        if (bDequeueRequest)
                        {
                            //we may get a new request through the remopting link
                            //so dequeue the oldest one now
                            Command = K3000Access.theQueue.Dequeue();

                            Logger.LogInfo("AsyncAccess.BW_DoWork - QueueSize {0}", K3000Access.theQueue.Count.ToString());

                        }
                        else
                            Logger.LogWarning("AsyncAccess.BW_DoWork - Request {0} - processing failed. will try again", Command.WSRequest);
                    }
                }
                else
                {
                    System.Threading.Thread.Sleep(1000);
                }

                // Runs after every pass, including right after a request is handled, so the worker
                // processes at most ten requests per second.
                System.Threading.Thread.Sleep(100);

            }
            Logger.LogInfo("AsyncAccess.BW_DoWork - Exit loop");
        }

    }
}
