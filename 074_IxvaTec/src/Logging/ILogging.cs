using System;

namespace IxvaTec.Logging
{
	public interface ILogging
	{
		/// <summary>
		/// For FileLogger this is the full path of the current main log file. In timestamp mode it
		/// changes after each rotation.
		/// </summary>
		string LogName
		{
			get;
		}
		LoggingLevel LogLevel
		{
			get;
		}

		/// <summary>
		/// Log a message in object array form, optionally to the console
		/// </summary>
		void Log(bool logToConsoleAlso, LoggingLevel msgLoggingLevel, string msgOrMsgFormat, params object[] msgParams);
	}

    /// <summary>
    /// The numeric order matters. A message is written only when its level is less than or equal to
    /// the logger's level, and None turns logging off.
    /// </summary>
    public enum LoggingLevel
    {
        None = 0,       //	no logging at all
        Error = 1,      //	report only errors
        Warning = 2,    //	report warnings and errors
        Info = 3,       //	report info, warnings and errors
        Trace = 4,      //	report trace, info, warnings and errors.  might have wrapper entry/exit calls
        Verbose = 5,    //	report more extreme trace messages.  might have wrapper entry/exit calls
    }

    public enum LoggingFormat
    {
        MessageOnly = 0,                        //  just the message
        TimeMessage = 1,                        //  two columns: [DateTime] Message
        ThreadLogLevelTimeMessage = 2,          //  four columns: [ThreadName][LogLevel   ][DateTime] Message  - width=44
        /// <summary>
        /// The widths are minimums from the padding. Longer machine or thread names stretch the
        /// columns.
        /// </summary>
        MachineThreadLogLevelTimeMessage = 3,   //  five columns: [MachineName][ThreadName][LoggingLevel][DateTime] Message - width=62
    }
}
