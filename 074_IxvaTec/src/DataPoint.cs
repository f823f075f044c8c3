/*
 * Holds two kinds of data-point record. LORNETIXClientUpdateDataPoint is a read-only bag of update
 * details that only derived types can fill. LORNETIXDataPoint stores an action code, an argument
 * list, two related ids and a time, and renders them as multi-line text for display or logging.
 */
using System;
using System.Text;

using System.Collections.Generic;

namespace IxvaTec
{
	/// <summary>
	/// Has no constructor and only protected setters, so strings stay null and DateTimes stay
	/// DateTime.MinValue unless a derived class assigns them.
	/// </summary>
	public class LORNETIXClientUpdateDataPoint
	{
		public string EntryId { get; protected set; }
		public string OsName { get; protected set; }
		public string OsVersion { get; protected set; }
		public string OsArchitecture { get; protected set; }
		public string ProductName { get; protected set; }
		public string ProductEdition { get; protected set; }
		public string CurrentProductVersion { get; protected set; }
		public string UpdatedProductVersion { get; protected set; }
		public string ProductSerialNumber { get; protected set; }
		public DateTime StartedDateTime { get; protected set; }
		public DateTime CompletedDateTime { get; protected set; }
		public string FailureReason { get; protected set; }
		public string AdditionalInformation { get; protected set; }
	}

	public class LORNETIXDataPoint
	{
		/// <summary>
		/// Stores each argument as given; the Arguments list is kept by reference, so later changes
		/// to the caller's list show up here.
		/// </summary>
		public LORNETIXDataPoint (
			string aDataPointID, 
			int aAction,
			List<string> aArguments, 
			string aAssignmentID, 
			string aDocumentID,
			DateTime aTime
			)
		{
			DataPointID = aDataPointID;
			Action = aAction;
			Arguments = aArguments;
			AssignmentID = aAssignmentID;
			DocumentID = aDocumentID;
			TheTime = aTime;
		}

		public string DataPointID { get; set; }
		public int Action { get; set; }
		public List<string> Arguments { get; set; }
		public string AssignmentID { get; set; }
		public string DocumentID { get; set; }
		public DateTime TheTime { get; set; }

		public override string ToString()
		{
			StringBuilder s = new StringBuilder();
			s.AppendFormat (
				"Action: {0}\r\n"
				+ "Time: {1}\r\n"
				+ "ID: {2}\r\n"
				+ "AssignmentID: {3}\r\n"
				+ "DocumentID: {4}\r\n"
				+ "Arguments:",
				Action,
				TheTime,
				DataPointID,
				AssignmentID,
				DocumentID
				);
			// Each argument goes on its own tab-indented line after "Arguments:". A null or empty
			// list prints one "None" line instead, so the block is never empty.
			if (Arguments != null && Arguments.Count > 0)
			{
				foreach (string sArg in Arguments)
				{
					s.AppendFormat ("\r\n\t{0}", sArg);
				}
			}
			else
			{
				s.Append ("\r\n\tNone");
			}
			return s.ToString ();
		}
	}
}
