/*
 * Writes formatted log lines to a text file, copies Error lines to a second file when asked, and
 * rolls a file over once a running size counter reaches a cap. The constructor settles the
 * directory, base name, extension, size cap and backup count, then names the files under one of
 * two schemes: fixed names with numbered backups, or names that carry a timestamp, found by a
 * directory search or made from the current time. Log filters by level, formats the line, checks
 * the counter under a shared lock and calls MakeBackup before appending. MakeBackup moves or
 * prunes older files and starts a fresh live file, writing the header line if one is set.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Threading;

namespace IxvaTec.Logging
{
    /// <summary>
    /// A concrete implementation of ILogging that implements a FileLogger
    /// </summary>
	public class FileLogger : BaseLogger
	{
		/// <summary>
		/// Log directory; once the constructor succeeds it ends with a backslash.
		/// </summary>
		private string m_LogFilePath;
		/// <summary>
		/// Base name without extension, used to build both the live and backup names.
		/// </summary>
		private string m_LogFileNameNoExt;
		/// <summary>
		/// Full path of the live log; in timestamp mode MakeBackup replaces it with a newly stamped
		/// name.
		/// </summary>
		private string m_LogFileName;
		/// <summary>
		/// Full path of the error log, or null when errors are not written to their own file.
		/// </summary>
		private string m_ErrorLogFileName;

        /// <summary>
        /// Optional first line written into each newly created file; null or empty means none.
        /// </summary>
        private string m_NewLogHeaderLine;
        /// <summary>
        /// Extension with its leading dot, ".log" when the given name has none.
        /// </summary>
        private string m_LogFileNameExtWithDot;
        /// <summary>
        /// Messages whose level number is above this are dropped; None turns all logging off.
        /// </summary>
        private LoggingLevel m_LoggingLevel;

		private LoggingFormat m_LoggingFormat;

        /// <summary>
        /// Read once per instance and used in the five-column format.
        /// </summary>
        private string m_MachineName = Environment.MachineName;

		/// <summary>
		/// Running sizes of the live and error files: they start at the existing file length, grow
		/// by each message's character count, and go back to zero when a file is rolled.
		/// </summary>
		private int m_CurrentLogSizeBytes;
		private int m_CurrentErrorLogSizeBytes;
		/// <summary>
		/// Replaced in the constructor by either the requested size or 256 KB.
		/// </summary>
		private int m_MaxLogSizeBytes = 1024 * 1024;
		/// <summary>
		/// Number of backups to keep; the constructor sets it from 0 to 25 or falls back to 5.
		/// </summary>
		private int m_NbrLogBackups = 5;

		private bool m_SeparateErrorLog;

        private bool m_UseTimestampNaming;
        /// <summary>
        /// Serializes the size check and roll in Log so a full file is rolled by one thread at a
        /// time.
        /// </summary>
        private object m_LogRenamingLock = new object();

        /// <summary>
        /// A logger with the defaults the default Logger uses: Info level, thread/level/time
        /// format, 2 MB, 5 backups, appending, separate error log, fixed naming.
        /// </summary>
        public FileLogger(string logPath, string logName)
            : this(logPath, logName, LoggingLevel.Info, LoggingFormat.ThreadLogLevelTimeMessage, 2048, 5, false, true, null, false)
        {
        }

        /// <summary>
        /// Any exception thrown while setting up is caught and sets the level to None, so later Log
        /// calls return at once instead of writing to half-set-up paths.
        /// </summary>
        public FileLogger(string logPath, string logName, LoggingLevel loggingLevel, LoggingFormat logFormat, int maxLogSizeKb, int nbrLogBackups, bool createNew, bool separateErrorLog, string newLogHeaderLine, bool useTimestampNaming)
        {
			try
        	{
                m_UseTimestampNaming = useTimestampNaming;
                m_NewLogHeaderLine = newLogHeaderLine;
				m_SeparateErrorLog = separateErrorLog;

                if (String.IsNullOrEmpty(logPath))
                {
                    // With no path given, logs go to a folder under the machine-wide application
                    // data directory.
                    m_LogFilePath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) +
                        @"\Cambium\";
                }
                else
                {
                    m_LogFilePath = logPath;
                }

                // A trailing backslash is added so the directory and file names concatenate into a
                // path.
                if (m_LogFilePath.EndsWith("\\") == false)
                {
                    m_LogFilePath += @"\";
                }

                // CreateDirectory does nothing if the folder already exists.
                Directory.CreateDirectory(m_LogFilePath);

                if (String.IsNullOrEmpty(logName))
                {
                    // With no name given, the base is the machine name plus "_FileLogger", e.g.
                    // "HOST_FileLogger.log".
                    m_LogFileNameNoExt = String.Format("{0}_FileLogger", m_MachineName);
                    m_LogFileNameExtWithDot = ".log";
                }
                else
                {
					//	strip any extension from logName and then use that extension
					//	when naming the log files
					m_LogFileNameExtWithDot = Path.GetExtension(logName);
                    // For example "app.txt" keeps ".txt" and base "app"; "app" alone gets ".log".
                    if (String.IsNullOrEmpty(m_LogFileNameExtWithDot))
                    {
                        m_LogFileNameExtWithDot = ".log";
                    }
                    m_LogFileNameNoExt = Path.GetFileNameWithoutExtension(logName);
                }

                m_LoggingLevel = loggingLevel;
                m_LoggingFormat = logFormat;

                // Sizes from 8 to 4096 KB are taken as given, e.g. 2048 becomes 2,097,152 bytes;
                // anything outside, such as 5000 or 0, falls back to 256 KB.
                if (maxLogSizeKb >= 8 && maxLogSizeKb <= 4096)
				{
                    m_MaxLogSizeBytes = maxLogSizeKb * 1024;
                }
                else
                {
                    m_MaxLogSizeBytes = 256 * 1024;
                }

                // Zero is allowed and means no numbered backups are kept when a file rolls.
                if (nbrLogBackups >= 0 && nbrLogBackups <= 25)
                {
                    m_NbrLogBackups = nbrLogBackups;
                }
                else
                {
                    m_NbrLogBackups = 5;
                }

                // Fixed naming: the live file is always base plus extension, e.g. "app.log", with
                // error file "app.Error.log".
                if (!m_UseTimestampNaming)
                {
                    m_LogFileName = Path.Combine(m_LogFilePath, m_LogFileNameNoExt + m_LogFileNameExtWithDot);
                    if (m_SeparateErrorLog)
                    {
                        m_ErrorLogFileName = Path.Combine(m_LogFilePath, m_LogFileNameNoExt + ".Error" + m_LogFileNameExtWithDot);
                    }
                    else
                    {
                        m_ErrorLogFileName = null;
                    }

                    // createNew starts empty files by shifting any existing ones into backups
                    // first.
                    if (createNew)
                    {
                        if (m_LogFileName != null)
                        {
                            //  Create a new log file but rename others per naming convention  
                            MakeBackup(m_LogFileName);
                        }

                        if (m_ErrorLogFileName != null)
                        {
							MakeBackup(m_ErrorLogFileName);
                        }

                        m_CurrentLogSizeBytes = 0;
                        m_CurrentErrorLogSizeBytes = 0;
                    }
                    else
                    {
                        // When appending, the counters start at the existing file's length so
                        // earlier content counts toward the cap.
                        if (File.Exists(m_LogFileName))
                        {
                            FileInfo fi = new FileInfo(m_LogFileName);
                            m_CurrentLogSizeBytes = (int)fi.Length;
                        }
                        else if (string.IsNullOrEmpty(m_NewLogHeaderLine) == false)
                        {
                            // The header is only written when the file does not exist yet, so an
                            // existing file is not touched.
                            File.WriteAllText(m_LogFileName, m_NewLogHeaderLine + "\r\n");
                        }

						if (string.IsNullOrEmpty(m_ErrorLogFileName) == false)
						{
							if (File.Exists(m_ErrorLogFileName))
							{
								FileInfo fi = new FileInfo(m_ErrorLogFileName);
								m_CurrentErrorLogSizeBytes = (int)fi.Length;
							}
							else if (string.IsNullOrEmpty(m_NewLogHeaderLine) == false)
							{
								File.WriteAllText(m_ErrorLogFileName, m_NewLogHeaderLine + "\r\n");
							}
						}
					}
                }
                else
                {
                    // Timestamp naming: look for an existing live file matching base, "_2",
                    // anything, then "_" plus extension, e.g. "app_2*_.log"; the first match
                    // returned becomes the live file.
                    string searchPattern = String.Format("{0}_2*_{1}", m_LogFileNameNoExt, m_LogFileNameExtWithDot);
                    string[] files = Directory.GetFiles(m_LogFilePath, searchPattern, SearchOption.TopDirectoryOnly);
                    if (files != null && files.Length > 0)
                    {
                        m_LogFileName = files[0];
                    }
                    else
                    {
                        m_LogFileName = null;
                    }

                    if (m_SeparateErrorLog)
                    {
                        // The same search for the error file, with "_Error_" inserted after the
                        // base.
                        searchPattern = String.Format("{0}_Error_2*_{1}", m_LogFileNameNoExt, m_LogFileNameExtWithDot);
                        files = Directory.GetFiles(m_LogFilePath, searchPattern, SearchOption.TopDirectoryOnly);
                        if (files != null && files.Length > 0)
                        {
                            m_ErrorLogFileName = files[0];
                        }
                        else
                        {
                            m_ErrorLogFileName = null;
                        }
                    }
                    else
                    {
                        m_ErrorLogFileName = null;
                    }

                    // Stamp in yyyyMMdd_HHmmss form, used for any new file created below.
                    string  dtStr = DateTime.Now.ToString(@"yyyyMMdd_HHmmss");

                    // With createNew, a found live file is rolled by MakeBackup, which assigns the
                    // new stamped name itself; when none was found a stamped name is built here.
                    if (createNew)
                    {
                        if (m_LogFileName != null)
                        {
                            //  Create a new log file but rename others per naming convention  
                            MakeBackup(m_LogFileName);
                        }
                        else
                        {
                            m_LogFileName = String.Format(@"{0}\{1}_{2}_{3}", m_LogFilePath, m_LogFileNameNoExt,
                                dtStr, m_LogFileNameExtWithDot);
                        }

                        if (m_ErrorLogFileName != null)
                        {
							MakeBackup(m_ErrorLogFileName);
                        }

                        if (m_SeparateErrorLog)
                        {
                            // The error name is set after MakeBackup, so this stamped name is the
                            // one kept.
                            m_ErrorLogFileName = String.Format(@"{0}\{1}_Error_{2}_{3}", m_LogFilePath, m_LogFileNameNoExt,
                               dtStr, m_LogFileNameExtWithDot);
                        }
                        else
                        {
                            m_ErrorLogFileName = null;
                        }

                        m_CurrentLogSizeBytes = 0;
                        m_CurrentErrorLogSizeBytes = 0;
                    }
                    else
                    {
                        // When appending, only names that the search did not find are built from
                        // the current stamp.
                        if (String.IsNullOrEmpty(m_LogFileName))
                        {
                            m_LogFileName = String.Format(@"{0}\{1}_{2}_{3}", m_LogFilePath, m_LogFileNameNoExt,
                                dtStr, m_LogFileNameExtWithDot);
                        }

                        if (m_SeparateErrorLog && String.IsNullOrEmpty(m_ErrorLogFileName))
                        {
                            m_ErrorLogFileName = String.Format(@"{0}\{1}_Error_{2}_{3}", m_LogFilePath, m_LogFileNameNoExt,
                               dtStr, m_LogFileNameExtWithDot);
                        }
                    }

                    // Whichever names were chosen, the counters are loaded from existing files or
                    // a header is written into missing ones.
                    if (File.Exists(m_LogFileName))
                    {
                        FileInfo fi = new FileInfo(m_LogFileName);
                        m_CurrentLogSizeBytes = (int) fi.Length;
                    }
                    else if (string.IsNullOrEmpty(m_NewLogHeaderLine) == false)
                    {
                        File.WriteAllText(m_LogFileName, m_NewLogHeaderLine + "\r\n");
                    }

					if (string.IsNullOrEmpty(m_ErrorLogFileName) == false)
					{
						if (File.Exists(m_ErrorLogFileName))
						{
							FileInfo fi = new FileInfo(m_ErrorLogFileName);
							m_CurrentErrorLogSizeBytes = (int)fi.Length;
						}
						else if (string.IsNullOrEmpty(m_NewLogHeaderLine) == false)
						{
							File.WriteAllText(m_ErrorLogFileName, m_NewLogHeaderLine + "\r\n");
						}
					}
				}
			}
			catch (Exception ex)
			{
                // Construction failures are only reported on the console.
                Console.WriteLine(ex.ToString());
                //  disable logging if we throw while constructing
                m_LoggingLevel = LoggingLevel.None;
			}
		}

		/// <summary>
		///		get the name of the log file
		/// </summary>
		public override string LogName
		{
			get
			{
				// In timestamp mode this value changes after every roll.
				return m_LogFileName;
			}
		}

		public override LoggingLevel LogLevel
		{
			get
			{
                return m_LoggingLevel;
			}

			// Setting None at run time stops all output; raising it takes effect on the next call.
			set
			{
                m_LoggingLevel = value;
			}
		}

		/// <summary>
		/// Get the LogFilePath
		/// </summary>
		protected string LogFilePath
		{
			get
			{
				return m_LogFilePath;
			}
		}

        /// <summary>
        /// Get the ErrorLogFileName
        /// </summary>
        public string ErrorLogName
        {
            get
            {
                return m_ErrorLogFileName;
            }
            // Subclasses can point error output at another file.
            protected set
            {
                m_ErrorLogFileName = value;
            }
        }

        /// <summary>
        /// Log the given message (or message format) at the given LoggingLevel
        /// </summary>
        public override void Log(bool logToConsoleAlso, LoggingLevel msgLoggingLevel, string msgOrMsgFormat, params object[] msgParams)
        {
            //	skip this message?
            if (msgOrMsgFormat == null || msgLoggingLevel == LoggingLevel.None || 
                m_LoggingLevel == LoggingLevel.None || msgLoggingLevel > m_LoggingLevel)
            {
                // Dropped when the text is null, either level is None, or the message level number
                // exceeds the configured one; e.g. with Info (3) configured, Error (1) is kept and
                // Trace (4) is dropped.
                return;
            }

            string logMsg = null;
            // Formatting happens before the try below, so a bad format string with parameters
            // throws to the caller.
            switch (m_LoggingFormat)
			{
                case LoggingFormat.TimeMessage:
                    // When msgParams is null or empty the text is taken literally, so braces in a plain
                    // message do not throw a FormatException.
                    if (msgParams != null && msgParams.Length > 0)
                    {
                        msgOrMsgFormat = String.Format(msgOrMsgFormat, msgParams);
                    }

                    logMsg = String.Format(@"[{0}] {1}" + "\r\n",
                        DateTime.Now.ToString(@"yyyy/MM/dd HH:mm:ss"),
                        msgOrMsgFormat);
                    break;

                case LoggingFormat.ThreadLogLevelTimeMessage:
                    if (msgParams != null && msgParams.Length > 0)
                    {
                        msgOrMsgFormat = String.Format(msgOrMsgFormat, msgParams);
                    }

                    // Thread name is right-aligned in 12 characters and the level name in 7; an
                    // unnamed thread gives blanks.
                    logMsg = String.Format("[{0,12}][{1,7}][{2}] {3}" + "\r\n",
                        Thread.CurrentThread.Name,
                        msgLoggingLevel.ToString(),
                        DateTime.Now.ToString(@"yyyy/MM/dd HH:mm:ss"),
                        msgOrMsgFormat);
                    break;

                case LoggingFormat.MachineThreadLogLevelTimeMessage:
                    if (msgParams != null && msgParams.Length > 0)
                    {
                        msgOrMsgFormat = String.Format(msgOrMsgFormat, msgParams);
                    }

                    logMsg = String.Format("[{0,16}][{1,12}][{2,7}][{3}] {4}" +  "\r\n",
                        m_MachineName,
                        Thread.CurrentThread.Name,
                        msgLoggingLevel.ToString(),
                        DateTime.Now.ToString(@"yyyy/MM/dd HH:mm:ss"),
                        msgOrMsgFormat);
                    break;

                // Covers MessageOnly: the text alone with a line break.
                default:
                    if (msgParams != null && msgParams.Length > 0)
                    {
                        logMsg = String.Format(msgOrMsgFormat, msgParams) + "\r\n";
                    }
                    else
                    {
                        logMsg = msgOrMsgFormat + "\r\n";
                    }
                    break;
            }

            // Write failures from here on are swallowed, so the caller never sees an I/O
            // exception.
            try
            {
                lock (m_LogRenamingLock)
                {
                    // The cap is checked before writing, so a file can go past the cap by the last
                    // message written to it.
                    if (m_CurrentLogSizeBytes >= m_MaxLogSizeBytes)
                    {
                        //  Create a new log file (msg we just got will be first line) but rename others per naming convention  
                        MakeBackup(m_LogFileName);
                        m_CurrentLogSizeBytes = 0;
                    }
                }

                // The append itself runs outside the lock; each call opens and closes the file.
                File.AppendAllText(m_LogFileName, logMsg);
                // The counter is updated atomically because other threads can add to it outside
                // the lock.
                Interlocked.Add(ref m_CurrentLogSizeBytes, logMsg.Length);

                // Error messages go into the main file first and are then copied to the error
                // file, which has its own counter and roll.
                if (msgLoggingLevel == LoggingLevel.Error && m_SeparateErrorLog)
                {
                    lock (m_LogRenamingLock)
                    {
                        if (m_CurrentErrorLogSizeBytes >= m_MaxLogSizeBytes)
                        {
                            //  Create a new log file (msg we just got will be first line) but rename others per naming convention  
                            MakeBackup(m_ErrorLogFileName);
                            m_CurrentErrorLogSizeBytes = 0;
                        }
                    }
                    File.AppendAllText(m_ErrorLogFileName, logMsg);
                    Interlocked.Add(ref m_CurrentErrorLogSizeBytes, logMsg.Length);
                }

                if (logToConsoleAlso)
                {
                    // logMsg already ends in a line break, so the console shows an extra blank
                    // line.
                    Console.WriteLine(logMsg);
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Make the current log file a backup by renaming it using our naming scheme
        /// </summary>
        protected virtual void MakeBackup(string logFile)
        {
            // A null or empty name does nothing, e.g. when no error file is configured.
            if (!String.IsNullOrEmpty(logFile))
            {
                //  Create a new log file (msg we just got will be first line) but rename others per naming convention  
                if (!m_UseTimestampNaming)
                {
                    //  Our naming scheme for backup files is BASENAME.n.log, where n==1 for the newest to n==NbrLogBackups 
                    //  for the eldest.

                    string path = null;
                    // Walks from the oldest slot down; with 3 backups and "app.log": delete
                    // app.3.log, move app.2.log to app.3.log, app.1.log to app.2.log, then app.log
                    // to app.1.log.
                    for (int i = m_NbrLogBackups; i >= 0; --i)
                    {
                        if (i == 0)
                        {
                            //  This is the base file name that keeps getting recreated so move it to 1 before deleting it
                            if (m_NbrLogBackups > 0 && File.Exists(logFile))
                            {
                                // ChangeExtension replaces ".log" with ".1.log", giving
                                // "app.1.log".
                                string fileName = String.Format(".{0}{1}", i + 1, m_LogFileNameExtWithDot);
                                string pathTwo = Path.ChangeExtension(logFile, fileName);
                                File.Move(logFile, pathTwo);
                            }
                            // With no backups kept the live file is deleted outright; after a move
                            // this finds nothing to delete.
                            File.Delete(logFile);
                        }
                        else if (i == m_NbrLogBackups)
                        {
                            //  Oldest log file - delete if exists
                            string fileName = String.Format(".{0}{1}", i, m_LogFileNameExtWithDot);
                            path = Path.ChangeExtension(logFile, fileName);
                            if (File.Exists(path))
                            {
                                File.Delete(path);
                            }
                        }
                        else
                        {
                            //  Not the current or oldest log - rename as next higher number if it exists
                            string fileName = String.Format(".{0}{1}", i, m_LogFileNameExtWithDot);
                            path = Path.ChangeExtension(logFile, fileName);
                            if (File.Exists(path))
                            {
                                fileName = String.Format(".{0}{1}", i + 1, m_LogFileNameExtWithDot);
                                string pathTwo = Path.ChangeExtension(logFile, fileName);
                                File.Move(path, pathTwo);
                            }
                        }
                    }
                }
                else
                {
					// Error files are recognised by "_Error_" appearing in the path after its
					// first character.
					bool forError = (logFile.IndexOf("_Error_", StringComparison.OrdinalIgnoreCase) > 0);

                    //  Our naming scheme for backups is LOGBASE_YYYYMMDD_HH24MMSS_LOGEXT
                    string filter = String.Format("{0}{1}*{2}", m_LogFileNameNoExt, (forError)?"_Error_2":"_2", m_LogFileNameExtWithDot);
                    string[] files = Directory.GetFiles(LogFilePath, filter, SearchOption.TopDirectoryOnly);
                    // Pruning only runs when more matching files exist than backups to keep.
                    if (files != null && files.Length > m_NbrLogBackups)
                    {
                        // Sorting puts earlier timestamps first for names with the same prefix, so
                        // the loop below deletes the oldest.
                        Array.Sort(files);
                        List<string> filesToConsider = new List<string>();

                        //  remove older log files to keep NbrLogBackups files
                        string lastPart = String.Format("_{0}", m_LogFileNameExtWithDot);
                        foreach (string fn in files)
                        {
							if (fn.EndsWith(lastPart, StringComparison.OrdinalIgnoreCase) == false)
							{
								filesToConsider.Add(fn);
							}
                        }

                        // E.g. 7 backups with 5 to keep deletes the first 2; a failed delete is
                        // skipped and the next file is tried.
                        int nbrToDelete = filesToConsider.Count - m_NbrLogBackups;
                        for (int i = 0; nbrToDelete > 0 && i < filesToConsider.Count; i++)
                        {
                            try
                            {
                                File.Delete(filesToConsider[i]);
                                nbrToDelete--;
                            }
                            catch { }
                        }
                    }

                    string dtStr = DateTime.Now.ToString(@"yyyyMMdd_HHmmss");

                    //  rename (backup) current log file
                    string logFileName = String.Format(@"{0}\{1}{2}{3}", LogFilePath,
                        Path.GetFileNameWithoutExtension(logFile), dtStr, m_LogFileNameExtWithDot);

                    if (File.Exists(logFile))
                    {
                        File.Move(logFile, logFileName);
                    }

                    //  hook up new log file
                    if (forError)
					{
						logFile = String.Format(@"{0}\{1}_Error_{2}_{3}", LogFilePath, m_LogFileNameNoExt, dtStr, m_LogFileNameExtWithDot);
						m_ErrorLogFileName = logFile;
					}
					else
					{
						logFile = String.Format(@"{0}\{1}_{2}_{3}", LogFilePath, m_LogFileNameNoExt, dtStr, m_LogFileNameExtWithDot);
						m_LogFileName = logFile;
					}
                }

                // Creates or truncates the new live file, with the header line if one is set.
                if (String.IsNullOrEmpty(m_NewLogHeaderLine) == false)
                {
                    File.WriteAllText(logFile, m_NewLogHeaderLine + "\r\n");
                }
                else
                {
                    File.WriteAllText(logFile, "");
                }
            }
        }
	}
}
