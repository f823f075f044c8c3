/*
 * Static front end to a single shared BaseLogger. Reading Log builds a default FileLogger in a
 * fixed folder under common application data the first time, unless a caller assigned one before.
 * The IsLogging properties compare the current level, and the Warning, Info, Trace and Verbose
 * wrappers check the matching one before forwarding to BaseLogger.Log. Error wrappers forward
 * without a check and rely on the logger's own filter. The last region maps Fatal, Error, Warn,
 * Info and Debug names onto the same calls.
 */
using System;
using System.IO;
using System.Diagnostics;

namespace IxvaTec.Logging
{
    /// <summary>
    /// Helper class that provides static methods for logging messages
    /// 
    /// Uses a static singleton called Log to perform logging actions
    /// </summary>
  
    public static class Logger 
    {
        /// <summary>
        /// Null until Log is first read or assigned.
        /// </summary>
        private static BaseLogger s_BaseLogger = null;
        /// <summary>
        /// Get the default base directory for log file location
        /// 	i.e. "%ProgramData%\DALNELIO\Welnemex 3000\"
        /// </summary>
        public static string DefaultLogDirectory
        {
            get
            {
                // Fixed folder under the machine-wide application data directory, ending in a
                // backslash.
                string dirLocation = String.Format(@"{0}\DALNELIO\Welnemex 3000\", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData));
                // Checked on every read, so the folder is recreated if it was removed.
                if (Directory.Exists(dirLocation) == false)
                {
                    Directory.CreateDirectory(dirLocation);
                }
                return dirLocation;
            }
        }

        /// <summary>
        /// Get or Set the current static Logger instance
        /// Gets a default logger if not initialized by caller
        /// </summary>
        public static BaseLogger Log
        {
            get
            {
                // The first read builds a file logger with Info level, thread/level/time format,
                // 2048 KB cap, 5 backups, appending, a separate error log and fixed naming.
                if (s_BaseLogger == null)
                {
                    s_BaseLogger = new FileLogger(DefaultLogDirectory, "K3000WL.log", LoggingLevel.Info, LoggingFormat.ThreadLogLevelTimeMessage,
                        2048, 5, false, true, null, false);
                    // A three-line banner marks where the default logger started.
                    s_BaseLogger.LogInfo("------------------------------------------------------------");
                    s_BaseLogger.LogInfo("------------------- Default Logger start -------------------");
                    s_BaseLogger.LogInfo("------------------------------------------------------------");
                }
                return s_BaseLogger;
            }
            set
            {
                // Assigning null makes the next read build a fresh default logger.
                s_BaseLogger = value;
            }
        }

        /// <summary>
        /// Return true iff the current LoggingLevel is Verbose
        /// </summary>
        public static bool IsLoggingVerbose
        {
            get 
            {
                // True only for Verbose.
                LoggingLevel logLevel = Log.LogLevel;
                if (logLevel == LoggingLevel.Verbose)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Return true iff the current Logging Level is Verbose or Trace
        /// </summary>
        public static bool IsLoggingTrace
        {
            get
            {
                LoggingLevel logLevel = Log.LogLevel;
                // Same as the level number being 4 or more, given the enum values.
                if (logLevel == LoggingLevel.Trace || logLevel == LoggingLevel.Verbose)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Return true iff the current LoggingLevel is Verbose, Trace or Info
        /// </summary>
        public static bool IsLoggingInfo
        {
            get
            {
                LoggingLevel logLevel = Log.LogLevel;
                // Same as the level number being 3 or more.
                if (logLevel == LoggingLevel.Info || logLevel == LoggingLevel.Trace ||
                    logLevel == LoggingLevel.Verbose)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Return true iff the current LoggingLevel is Verbose, Trace, Info or Warning
        /// </summary>
        public static bool IsLoggingWarning
        {
            get
            {
                LoggingLevel logLevel = Log.LogLevel;
                // Same as the level number being 2 or more.
                if (logLevel == LoggingLevel.Warning || logLevel == LoggingLevel.Info ||
                    logLevel == LoggingLevel.Trace || logLevel == LoggingLevel.Verbose)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Return true iff the current LoggingLevel is Verbose, Trace, Info, Warning or Error
        /// </summary>
        public static bool IsLoggingError
        {
            get
            {
                LoggingLevel logLevel = Log.LogLevel;
                // Any level except None enables error output.
                if (logLevel != LoggingLevel.None)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Log an Exception message
        /// </summary>
        public static void LogException(Exception ex, string sender)
        {
            // The message is the sender then the exception type name, e.g. "Upload IOException".
            Log.LogException(false, String.Format("{0} {1}", sender, ex.GetType().Name), ex);
        }

        /// <summary>
        /// Log an Exception with msg
        /// </summary>
        public static void LogException(string msg, Exception ex)
        {
            Log.LogException(false, msg, ex);
        }

        /// <summary>
        /// Log an exception (and also maybe to the console)
        /// </summary>
        public static void LogException(bool logToConsoleAlso, string msg, Exception ex)
        {
            Log.LogException(logToConsoleAlso, msg, ex);
        }

        /// <summary>
        /// Log msg at LoggingLevel Error
        /// </summary>
        public static void LogError(string msg)
        {
            // Passing null parameters makes the text be used literally, so braces in it do not
            // cause a format error.
            Log.Log(false, LoggingLevel.Error, msg, null);
        }

        /// <summary>
        /// No level check here; the logger's Log drops the message itself when its level is None.
        /// </summary>
        public static void LogError(string msgFormat, params object[] msgParams)
        {
            Log.Log(false, LoggingLevel.Error, msgFormat, msgParams);
        }

        /// <summary>
        /// Log msg at LoggingLevel Error
        /// </summary>
        public static void LogError(bool logToConsoleAlso, string msg)
        {
            Log.Log(logToConsoleAlso, LoggingLevel.Error, msg, null);
        }

        public static void LogError(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            Log.Log(logToConsoleAlso, LoggingLevel.Error, msgFormat, msgParams);
        }

        /// <summary>
        /// Log msg at LoggingLevel Warning
        /// </summary>
        public static void LogWarning(string msg)
        {
            // Checks first to skip the call when warnings are off; the logger's own level test
            // repeats the same condition.
            if (IsLoggingWarning)
            {
                Log.Log(false, LoggingLevel.Warning, msg, null);
            }
        }
        
        public static void LogWarning(string msgFormat, params object[] msgParams)
        {
            if (IsLoggingWarning)
            {
                Log.Log(false, LoggingLevel.Warning, msgFormat, msgParams);
            }
        }

        /// <summary>
        /// Log msg at LoggingLevel Warning
        /// </summary>
        public static void LogWarning(bool logToConsoleAlso, string msg)
        {
            if (Logger.IsLoggingWarning)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Warning, msg, null);
            }
        }

        public static void LogWarning(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            if (Logger.IsLoggingWarning)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Warning, msgFormat, msgParams);
            }
        }

        /// <summary>
        /// Log msg at LoggingLevel Info
        /// </summary>
        public static void LogInfo(string msg)
        {
            if (Logger.IsLoggingInfo)
            {
                Log.Log(false, LoggingLevel.Info, msg, null);
            }
        }

        public static void LogInfo(string msgFormat, params object[] msgParams)
        {
            if (Logger.IsLoggingInfo)
            {
                Log.Log(false, LoggingLevel.Info, msgFormat, msgParams);
            }
        }

        /// <summary>
        /// Log msg at LoggingLevel Info
        /// </summary>
        public static void LogInfo(bool logToConsoleAlso, string msg)
        {
            if (Logger.IsLoggingInfo)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Info, msg, null);
            }
        }

        public static void LogInfo(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            if (Logger.IsLoggingInfo)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Info, msgFormat, msgParams);
            }
        }


        /// <summary>
        /// Trace is written only at Trace or Verbose level.
        /// </summary>
        public static void LogTrace(string msg)
        {
            if (IsLoggingTrace)
            {
                Log.Log(false, LoggingLevel.Trace, msg, null);
            }
        }

        /// <summary>
        /// Log the given message format
        /// </summary>
        public static void LogTrace(string msgFormat, params object[] msgParams)
        {
            if (IsLoggingTrace)
            {
                Log.Log(false, LoggingLevel.Trace, msgFormat, msgParams);
            }
        }

        /// <summary>
        /// Log msg at LoggingLevel Trace
        /// </summary>
        public static void LogTrace(bool logToConsoleAlso, string msg)
        {
            if (IsLoggingTrace)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Trace, msg, null);
            }
        }

        public static void LogTrace(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            if (IsLoggingTrace)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Trace, msgFormat, msgParams);
            }
        }

        /// <summary>
        /// Log msg at LoggingLevel Verbose
        /// </summary>
        public static void LogVerbose(string msg)
        {
            // Verbose is written only when the level is exactly Verbose.
            if (IsLoggingVerbose)
            {
                Log.Log(false, LoggingLevel.Verbose, msg, null);
            }
        }

        public static void LogVerbose(string msgFormat, params object[] msgParams)
        {
            if (IsLoggingVerbose)
            {
                Log.Log(false, LoggingLevel.Verbose, msgFormat, msgParams);
            }
        }

        /// <summary>
        /// Log msg at LoggingLevel Verbose
        /// </summary>
        public static void LogVerbose(bool logToConsoleAlso, string msg)
        {
            if (IsLoggingVerbose)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Verbose, msg, null);
            }
        }

        public static void LogVerbose(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            if (IsLoggingVerbose)
            {
                Log.Log(logToConsoleAlso, LoggingLevel.Verbose, msgFormat, msgParams);
            }
        }

        #region ILog Interface implementation

        public static bool IsFatalEnabled
        {
            get
            {
                // Fatal has no level of its own and shares the Error test.
                return IsLoggingError;
            }
        }

        public static bool IsErrorEnabled
        {
            get
            {
                return IsLoggingError;
            }
        }

        public static bool IsWarnEnabled
        {
            get
            {
                return IsLoggingWarning;
            }
        }

        public static bool IsInfoEnabled
        {
            get
            {
                return IsLoggingInfo;
            }
        }

        public static bool IsDebugEnabled
        {
            get
            {
                // Debug maps to Verbose only, so a Trace setting does not enable it.
                return IsLoggingVerbose;
            }
        }

        public static void Fatal(string msg)
        {
            // The null second argument selects the format overload with a null parameter array, so
            // the text is written literally at Error level.
            Logger.LogError(msg, null);
        }

        public static void FatalFormat(string msgFormat, params object[] msgParams)
        {
            Logger.LogError(msgFormat, msgParams);
        }

        public static void Error(string msg)
        {
            Logger.LogError(msg, null);
        }

        public static void ErrorFormat(string msgFormat, params object[] msgParams)
        {
            Logger.LogError(msgFormat, msgParams);
        }

        public static void Warn(string msg)
        {
            if (IsWarnEnabled)
            {
                // Warn checks IsWarnEnabled and LogWarning checks again; both read the same level.
                Logger.LogWarning(msg, null);
            }
        }

        public static void WarnFormat(string msgFormat, params object[] msgParams)
        {
            if (IsWarnEnabled)
            {
                Logger.LogWarning(msgFormat, msgParams);
            }
        }

        public static void Info(string msg)
        {
            if (IsInfoEnabled)
            {
                // Passes null parameters, so the message is taken literally at Info level.
                Logger.LogInfo(msg, null);
            }
        }

        public static void InfoFormat(string msgFormat, params object[] msgParams)
        {
            if (IsInfoEnabled)
            {
                Logger.LogInfo(msgFormat, msgParams);
            }
        }

        public static void Debug(string msg)
        {
            if (IsDebugEnabled)
            {
                // Debug messages are written at Verbose level.
                Logger.LogVerbose(msg, null);
            }
        }

        public static void DebugFormat(string msgFormat, params object[] msgParams)
        {
            if (IsDebugEnabled)
            {
                Logger.LogVerbose(msgFormat, msgParams);
            }
        }
        #endregion
    }
}
