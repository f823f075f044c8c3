/*
 * Gives loggers a shared front end. Level-named helpers such as LogError, LogWarning, LogInfo,
 * LogTrace and LogVerbose all forward to one virtual Log method, passing a console flag, a level
 * and a format with optional arguments. The base Log does nothing and LogLevel is fixed at
 * Warning, so a derived class supplies the actual output and any level filtering. Exceptions take
 * a separate path: LogException builds a text dump through DumpExceptionToBuffer, which first
 * copies fault details into the exception's Data and then walks the InnerException chain, and the
 * finished text goes to Log at Error level.
 */
using System;
using System.Collections.Generic;
using System.Text;

namespace IxvaTec.Logging
{
    public abstract class BaseLogger : ILogging
    {
        public virtual string LogName
        {
            get { return "BaseLogger"; }
        }

        /// <summary>
        /// The getter always returns Warning and the setter throws the value away. A derived class
        /// must override both for the level to be configurable.
        /// </summary>
        public virtual LoggingLevel LogLevel
        {
            get
            {
                return LoggingLevel.Warning;
            }
            set
            {
                // Do nothing
            }
        }
        /// <summary>
        /// The overloads without a console flag pass false.
        /// </summary>
        public void Log(LoggingLevel msgLoggingLevel, string msgOrMsgFormat, params object[] msgParams)
        {
            Log(false, msgLoggingLevel, msgOrMsgFormat, msgParams);
        }

        /// <summary>
        /// Every helper ends here, and the base version is a no-op. Overrides must accept a null
        /// msgParams, because the single-string helpers pass null explicitly.
        /// </summary>
        public virtual void Log(bool logToConsoleAlso, LoggingLevel msgLoggingLevel, string msgOrMsgFormat, params object[] msgParams)
        {
            // Do nothing
        }

        public void LogException(string msg, Exception ex)
        {
            LogException(false, msg, ex);
        }

        /// <summary>
        /// A null exception logs nothing. An empty message becomes "Exception:", and the dump
        /// starts with no indent below that header line.
        /// </summary>
        public void LogException(bool logToConsoleAlso, string msg, Exception ex)
        {
            if (ex != null)
            {
                if (string.IsNullOrEmpty(msg))
                {
                    msg = "Exception:";
                }

                StringBuilder sb = new StringBuilder();

                sb.AppendFormat("{0}\r\n", msg);

                DumpExceptionToBuffer(sb, ex, 0);

                // The whole dump is passed as the message with null arguments, at Error level.
                Log(logToConsoleAlso, LoggingLevel.Error, sb.ToString(), null);
            }
        }

        public void LogError(string msg)
        {
            Log(false, LoggingLevel.Error, msg, null);
        }

        public void LogError(string msgFormat, params object[] msgParams)
        {
            Log(false, LoggingLevel.Error, msgFormat, msgParams);
        }

        public void LogError(bool logToConsoleAlso, string msg)
        {
            Log(logToConsoleAlso, LoggingLevel.Error, msg, null);
        }

        public void LogError(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            Log(logToConsoleAlso, LoggingLevel.Error, msgFormat, msgParams);
        }

        public void LogWarning(string msg)
        {
            Log(false, LoggingLevel.Warning, msg, null);
        }

        public void LogWarning(string msgFormat, params object[] msgParams)
        {
            Log(false, LoggingLevel.Warning, msgFormat, msgParams);
        }

        public void LogWarning(bool logToConsoleAlso, string msg)
        {
            Log(logToConsoleAlso, LoggingLevel.Warning, msg, null);
        }

        public void LogWarning(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            Log(logToConsoleAlso, LoggingLevel.Warning, msgFormat, msgParams);
        }

        public void LogInfo(string msg)
        {
            Log(false, LoggingLevel.Info, msg, null);
        }

        public void LogInfo(string msgFormat, params object[] msgParams)
        {
            Log(false, LoggingLevel.Info, msgFormat, msgParams);
        }

        public void LogInfo(bool logToConsoleAlso, string msg)
        {
            Log(logToConsoleAlso, LoggingLevel.Info, msg, null);
        }

        public void LogInfo(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            Log(logToConsoleAlso, LoggingLevel.Info, msgFormat, msgParams);
        }

        public void LogTrace(string msg)
        {
            Log(false, LoggingLevel.Trace, msg, null);
        }

        public void LogTrace(string msgFormat, params object[] msgParams)
        {
            Log(false, LoggingLevel.Trace, msgFormat, msgParams);
        }

        public void LogTrace(bool logToConsoleAlso, string msg)
        {
            Log(logToConsoleAlso, LoggingLevel.Trace, msg, null);
        }

        public void LogTrace(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            Log(logToConsoleAlso, LoggingLevel.Trace, msgFormat, msgParams);
        }

        /// <summary>
        /// LogVerbose uses the Trace level, exactly like LogTrace, so the two cannot be told apart
        /// by level.
        /// </summary>
        public void LogVerbose(string msg)
        {
            Log(false, LoggingLevel.Trace, msg, null);
        }

        public void LogVerbose(string msgFormat, params object[] msgParams)
        {
            Log(false, LoggingLevel.Trace, msgFormat, msgParams);
        }

        public void LogVerbose(bool logToConsoleAlso, string msg)
        {
            Log(logToConsoleAlso, LoggingLevel.Trace, msg, null);
        }

        public void LogVerbose(bool logToConsoleAlso, string msgFormat, params object[] msgParams)
        {
            Log(logToConsoleAlso, LoggingLevel.Trace, msgFormat, msgParams);
        }

        /// <summary>
        /// Returns the same text LogException would log, minus the header line. Like that path, it
        /// also adds entries to the exception's Data.
        /// </summary>
        public string DumpException(Exception ex)
        {
            StringBuilder sb = new StringBuilder();
            DumpExceptionToBuffer(sb, ex, 0);
            return sb.ToString();
        }

        /// <summary>
        /// Each line is prefixed with nbrTabs tabs, and the method calls itself for InnerException
        /// with one more tab. A chain of three exceptions is therefore indented 0, 1 and 2 tabs.
        /// </summary>
        public void DumpExceptionToBuffer(StringBuilder sb, Exception ex, int nbrTabs)
        {
            string pad = string.Empty;
            for (int i = 0; i < nbrTabs; ++i)
            {
                pad += "\t";
            }

            // Must run before the Data section is written, or the extracted SOAP, fault and
            // error-code entries would not appear in it.
            AddExceptionData(ex);

            sb.AppendFormat("{0}Type: {1}\r\n", pad, ex.GetType().FullName);
            sb.AppendFormat("{0}Message: {1}\r\n", pad, ex.Message);
            sb.AppendFormat("{0}Source: {1}\r\n", pad, ex.Source);
            if (ex.TargetSite != null)
            {
                // Records the file path of the module that threw and the version of its assembly.
                sb.AppendFormat("{0}TargetSite: Module: {1} Version: {2}\r\n", pad, ex.TargetSite.Module.FullyQualifiedName, ex.TargetSite.Module.Assembly.GetName().Version.ToString());
            }

            if (ex.Data != null && ex.Data.Count > 0)
            {
                sb.AppendFormat("{0}Data:\r\n", pad);
                foreach (string s in ex.Data.Keys)
                {
                    // A null Data value prints as the text "null".
                    sb.AppendFormat("{0}\t{1}: {2}\r\n", pad, s, (ex.Data[s] == null ? "null" : ex.Data[s].ToString()));
                }
            }
            else
            {
                sb.AppendFormat("{0}Data:\r\n{0}\tNone\r\n", pad);
            }

            if (string.IsNullOrEmpty(ex.StackTrace))
            {
                sb.AppendFormat("{0}Stack:\r\n{0}\tNone\r\n", pad);
            }
            else
            {
                // Every line break in the stack trace gets the pad added after it, so all stack
                // lines share the current indent.
                sb.AppendFormat("{0}Stack:\r\n{0}{1}\r\n", pad, ex.StackTrace.Replace("\r\n", "\r\n" + pad));
            }

            if (ex.InnerException != null)
            {
                sb.AppendFormat("{0}InnerException:\r\n", pad);
                DumpExceptionToBuffer(sb, ex.InnerException, nbrTabs + 1);
            }
            else
            {
                sb.AppendFormat("{0}InnerException:\r\n{0}\tNone\r\n", pad);
            }

        }

        /// <summary>
        /// Sets the Data entries by key, so calling this twice on the same exception overwrites
        /// the earlier values.
        /// </summary>
        public void AddExceptionData(Exception ex)
        {
            // Store loads of data so that we can log everything we might need AFTER 
            // the exception has been leant to something that disposed of it, e.g. WCF.
           
            if (ex is System.Web.Services.Protocols.SoapException)
            {
                // For a SOAP fault, a missing Actor, Node, Role or Lang is stored as "NA" and a
                // missing Detail as "N/A". SubCode is stored only when present.
                System.Web.Services.Protocols.SoapException se = ex as System.Web.Services.Protocols.SoapException;

                se.Data["Actor"] = String.IsNullOrEmpty(se.Actor) ? "NA" : se.Actor;
                se.Data["Code"] = (se.Code != null) ? se.Code.ToString() : "NA";
                if (se.Detail != null)
                {
                    se.Data["Detail"] = se.Detail.InnerText;
                }
                else
                {
                    se.Data["Detail"] = "N/A";
                }
                se.Data["Node"] = String.IsNullOrEmpty(se.Node) ? "NA" : se.Node;
                se.Data["Role"] = String.IsNullOrEmpty(se.Role) ? "NA" : se.Role;
                se.Data["Lang"] = String.IsNullOrEmpty(se.Lang) ? "NA" : se.Lang;
                if (se.SubCode != null)
                {
                    se.Data["SubCode"] = se.SubCode.ToString();
                }
            }
            else if (ex is System.ServiceModel.FaultException)
            {
                System.ServiceModel.FaultException fe = ex as System.ServiceModel.FaultException;
                // For a WCF fault, the code and subcode are flattened into text with their
                // predefined, receiver and sender flags and their name. A missing code or subcode
                // becomes "NA" and a missing reason "N/A".
                fe.Data["Action"] = String.IsNullOrEmpty(fe.Action) ? "NA" : fe.Action;
                if (fe.Code != null)
                {
                    fe.Data["FaultCode"] = string.Format("Predefined: {0} Receiver: {1} Sender: {2} Name: {3}", fe.Code.IsPredefinedFault, fe.Code.IsReceiverFault, fe.Code.IsSenderFault, fe.Code.Name);
                    if (fe.Code.SubCode != null)
                    {
                        fe.Data["FaultSubCode"] = string.Format("Predefined: {0} Receiver: {1} Sender: {2} Name: {3}", fe.Code.SubCode.IsPredefinedFault, fe.Code.SubCode.IsReceiverFault, fe.Code.SubCode.IsSenderFault, fe.Code.SubCode.Name);
                    }
                    else
                    {
                        fe.Data["FaultSubCode"] = "NA";
                    }
                }
                else
                {
                    fe.Data["FaultCode"] = "NA";
                }
                if (fe.Reason != null)
                {
                    fe.Data["Reason"] = fe.Reason.ToString();
                }
                else
                {
                    fe.Data["Reason"] = "N/A";
                }
            }
            else if (ex is System.Runtime.InteropServices.ExternalException)
            {
                // Stores the ErrorCode as a boxed int. A Win32Exception also gets its
                // NativeErrorCode, and exception types outside these three branches get no extra
                // entries.
                ex.Data["ErrorCode"] = (ex as System.Runtime.InteropServices.ExternalException).ErrorCode;
                if (ex is System.ComponentModel.Win32Exception)
                {
                    ex.Data["NativeErrorCode"] = (ex as System.ComponentModel.Win32Exception).NativeErrorCode;
                }
            }
        }

    }
}
