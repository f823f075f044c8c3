/*
 * Turns rows of strings into LORNETIXDataPoint objects for the proxy, and reduces a file path to a
 * bare name. Each row is read by position: data point ID, action number, assignment ID, document
 * ID, a file-time stamp, then any extra arguments. Rows that are too short or fail to parse are
 * logged and dropped, so the returned array can be shorter than the input.
 */
using System;
using System.Collections.Generic;
using IxvaTec;
using IxvaTec.Logging;
using System.IO;

namespace WebServiceProxy
{
    public class ProxyUtilities
    {
        public static LORNETIXDataPoint[] ToLORNETIXLogDataPointArray(List<List<string>> i_DPs)
        {
            Logger.LogInfo("ProxyUtilities.ToLORNETIXLogDataPointArray start. List Count: {0}", i_DPs != null ? i_DPs.Count.ToString() : "null");
            List<LORNETIXDataPoint> retDPs = new List<LORNETIXDataPoint>();
            // A null list is not an error: it yields an empty array.
            if (i_DPs != null)
            {
                int Count = i_DPs.Count;
                for (int i = 0; i < Count; i++)
                {
                    try
                    {
                        List<string> DPData = i_DPs[i];
                        int DataPointArgCount = DPData.Count;
                        // Rows with fewer than five strings are logged as a warning and skipped.
                        if (DataPointArgCount >= 5)
                        {
                            try
                            {
                                // Index 4 must be a decimal Windows file time, counted in
                                // 100-nanosecond ticks since 1601 (UTC), so "0" gives 1601-01-01
                                // in local time. Non-numeric text makes Convert.ToInt64 throw,
                                // which the catch below handles.
                                DateTime timeStamp = DateTime.FromFileTime(Convert.ToInt64(DPData[4]));
                                // Strings from index 5 onward go in as a sub-list, so a
                                // seven-string row passes two extras; a row of exactly five passes
                                // null.
                                LORNETIXDataPoint newDP = new LORNETIXDataPoint(DPData[0],
                                                                      Convert.ToInt32(DPData[1]),
                                                                      DataPointArgCount > 5 ? DPData.GetRange(5, (DataPointArgCount - 5)) : null,
                                                                      DPData[2],
                                                                      DPData[3],
                                                                      timeStamp);
                                retDPs.Add(newDP);
                            }
                            catch (Exception DpEx)
                            {
                                // If anything here throws, the outer catch picks it up and tags it
                                // with the row index.
                                DpEx.Data.Add("DataPointStringCount", DataPointArgCount);
                                DpEx.Data.Add("Time", DPData[4]);
                                DpEx.Data.Add("Action", DPData[1]);
                                DpEx.Data.Add("AssignmentID", DPData[2]);
                                DpEx.Data.Add("DocumentID", DPData[3]);
                                DpEx.Data.Add("DataPointID", DPData[0]);
                                Logger.LogException("ProxyUtilities.ToLORNETIXLogDataPointArray error", DpEx);
                            }
                        }
                        else
                        {
                            Logger.LogWarning("ProxyUtilities.ToLORNETIXLogDataPointArray - insufficient args: {0}", DataPointArgCount);
                        }
                    }
                    catch (Exception ex)
                    {
                        // Reached mainly when a row itself is null, since reading its Count
                        // throws.
                        ex.Data.Add("DataPointIndex", i);
                        Logger.LogException("ProxyUtilities.ToLORNETIXLogDataPointArray error", ex);
                    }
                }
            }

            Logger.LogInfo("ProxyUtilities.ToLORNETIXLogDataPointArray end. Converted Array Count: {0}", retDPs.Count);

            return retDPs.ToArray();
        }

        public static string BlobNameFromPath(string i_FileName)
        {
            // For example, "logs\\data.blob.xml" gives "data.blob", because only the last
            // extension is removed.
            return Path.GetFileNameWithoutExtension(i_FileName);
        }
    }
}
