using System;
using System.Collections.Generic;

namespace DALNELIO.FileTransfer
{
    /// <summary>
    /// The interface is internal, so progress and cancel support are only reachable from inside
    /// this assembly.
    /// </summary>
    interface IFileTransfer
    {
        /// <summary>
        /// This is the list of errors that happened in the form of 'Errorcode:errormessage'
        /// </summary>
        List<string> Errors { get; }
        /// <summary>
        /// This is the percent complete
        /// </summary>
        int PercentComplete { get; }
        /// <summary>
        /// This is the event to hook into to read the progress of the upload or download
        /// </summary>
        event ProgressEvent Progress;
        /// <summary>
        /// Canceling the transfer
        /// </summary>
        void CancelTransfer();

        /// <summary>
        /// This is a synchronous downlaod call to the library server.  It will block until it's done
        /// </summary>
        /// <param name="remotePath"></param>
        /// <param name="localFile"></param>
        /// <returns></returns>
        bool Download(string remotePath, string localFile);
        bool Download(string remotePath, string localFile, string password);
        bool Upload(string applicationName, string accountId, string bucketName, string dirPath, string localFilePath);
    }
    /// <summary>
    /// The delegate carries no arguments. Handlers must read PercentComplete or Errors on the
    /// sender's object to learn what changed.
    /// </summary>
    public delegate void ProgressEvent();
}
