/*
 * Buffers log messages in one shared queue and writes them to per-day files under a configurable
 * directory. Each WriteToLog call builds a Log stamped with the current date and time and enqueues
 * it under a lock on the queue. It flushes once the queue reaches its size limit or enough seconds
 * have passed since the last periodic flush. Flushing drains the queue, appending each message to
 * a file named by the message's date, and swallows IO errors. The queue is created together with
 * the single instance on first access to Instance.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace K3LocalReadTheWebHost
{
  public class LogWriter
  {
    /// <summary>
    /// Enumerated type of a log message's event type.
    /// </summary>
    public enum LogEventType { DEBUG, VERBOSE, INFO, ERROR, EXCEPTION, OFF };

    /// <summary>
    /// Directory where log files are stored.
    /// </summary>
    static string _logDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "DALNELIO", "Welnemex 3000");

    /// <summary>
    /// Filename to use for log file(s).
    /// </summary>
    static string _logFile = "K3ReadTheWebHost.Log";

    /// <summary>
    /// Maximum age in seconds for messages in the log queue.
    /// </summary>
    static int _maxLogAge = 300;

    /// <summary>
    /// Maximum number of messages in the log queue at any given time.
    /// </summary>
    static int _queueSize = 500;

    /// <summary>
    /// Time at which the last flush of the log queue completed.
    /// </summary>
    static DateTime _lastFlushed = DateTime.Now;

    static LogWriter instance;
    static Queue<Log> logQueue;

    private LogWriter() { }

    public static LogWriter Instance
    {
      get
      {
        if (instance == null)
        {
          instance = new LogWriter();
          // The queue exists only once Instance has been read, and WriteToLog locks on it, so
          // every caller must go through Instance.
          logQueue = new Queue<Log>();
        }

        return instance;
      }
    }

    /// <summary>
    /// Writes out whatever is still queued when the instance is collected.
    /// </summary>
    ~LogWriter()
    {
      FlushLog();
    }


    public void ConfigureLogger(string logDir, string logFile)
    {
      if (String.IsNullOrEmpty(logDir) || String.IsNullOrEmpty(logFile))
      {
        throw new ArgumentException("The directory or filename of the log file cannot be null or empty.");
      }

      _logDir = logDir;
      _logFile = logFile;
    }

    public void WriteToLog(LogEventType eventType, string format, params object[] list)
    {
      lock (logQueue)
      {
        Log logMessage = new Log(eventType, format, list);
        logQueue.Enqueue(logMessage);

        // With the defaults, the 500th pending message forces a flush; below that, a flush happens
        // only if 300 seconds have passed since _lastFlushed.
        if (logQueue.Count >= _queueSize || DoPeriodicFlush())
        {
          FlushLog();
        }
      }
    }

    private bool DoPeriodicFlush()
    {
      if ((DateTime.Now - _lastFlushed).TotalSeconds >= _maxLogAge)
      {
        // The timer restarts only here, so a flush forced by queue size does not postpone the next
        // periodic flush.
        _lastFlushed = DateTime.Now;
        return true;
      }

      return false;
    }

    private void FlushLog()
    {
      string currentLogPath = String.Empty;
      StreamWriter sw = null;
      try
      {
        if (!Directory.Exists(_logDir))
          Directory.CreateDirectory(_logDir);

        while (logQueue.Count > 0)
        {
          Log message = logQueue.Dequeue();

          string fileExt = Path.GetExtension(_logFile);
          string fileName = Path.GetFileNameWithoutExtension(_logFile);

          // With the default file name this gives "K3ReadTheWebHost_" plus the message's yyyyMMdd
          // date plus ".Log", so each day gets its own file.
          string log = String.Format("{0}_{1}{2}", fileName, message.LogDate, fileExt);
          string logPath = Path.Combine(_logDir, log);
          // The writer is reopened only when the target file changes, so consecutive messages from
          // the same day share one stream.
          if (!logPath.Equals(currentLogPath))
          {
            if (sw != null)
              sw.Close();

            currentLogPath = logPath;
            sw = new StreamWriter(File.Open(logPath, FileMode.Append, FileAccess.Write));
          }

          sw.WriteLine(String.Format("{0} - {1} - [{2}]\t{3}", message.LogDate, message.LogTime, message.EventType.ToString(), message.Message));
        }

        if (sw != null)
        {
          sw.Close();
          sw.Dispose();
        }
      }
      catch (IOException) { }
    }
  }

  /// <summary>
  /// Structure representing a log message.
  /// </summary>
  public class Log
  {
    public LogWriter.LogEventType EventType { get; set; }
    public string Message { get; set; }
    public string LogTime { get; set; }
    public string LogDate { get; set; }

    public Log(LogWriter.LogEventType eventType, string format, params object[] list)
    {
      if (String.IsNullOrEmpty(format))
      {
        throw new ArgumentException("The log message format cannot be null or empty.", "format");
      }

      // With no arguments the format is used verbatim, so braces in a plain message do not make
      // String.Format throw.
      Message = (list.Length == 0) ? format : String.Format(format, list);
      EventType = eventType;
      // LogDate picks the file in FlushLog, so an entry lands in the file for the day it was
      // created, not the day it was flushed.
      LogDate = DateTime.Now.ToString("yyyyMMdd");
      LogTime = DateTime.Now.ToString("HH:mm:ss");
    }
  }
}
