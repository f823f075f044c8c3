using System;
using System.Windows.Forms;

namespace DALNELIO
{
    /// <summary>
    /// The interface has no access modifier, so it is internal: only code in this assembly can
    /// implement or call it. Changing a member here breaks no outside callers.
    /// </summary>
    interface IULAccessor
    {
        #region Properties
        /// <summary>
        /// This is the Oauth key to use to connect to the server
        /// </summary>
        string AccessKey { get; set; }

        /// <summary>
        /// This is the message to pop up when you're waiting for a directory listing
        /// </summary>
        string msgGetStatus { get; set; }
        /// <summary>
        /// This is the message to pop up when you're waiting for a file upload
        /// </summary>
        string msgPutStatus { get; set; }
        /// <summary>
        /// This is the message to pop up when you're waiting for a file replicate
        /// </summary>
        string msgCopyStatus { get; set; }
        /// <summary>
        /// This is the message to pop up when you're waiting for a file item to move
        /// </summary>
        string msgCutStatus { get; set; }
        /// <summary>
        /// This is the message to pop up when you're waiting for a file to rename
        /// </summary>
        string msgRenameStatus { get; set; }
        /// <summary>
        /// This is the message to pop up when you're waiting for a file to zip
        /// </summary>
        string msgZipStatus { get; set; }
        /// <summary>
        /// This is the message to pop up when you're waiting for a file to upzip
        /// </summary>
        string msgUnzipStatus { get; set; }
        /// <summary>
        /// This is the title to put on the status bar.
        /// </summary>
        string msgTitle { get; set; }
        /// <summary>
        /// This is the label on the cancel button
        /// </summary>
        string msgCancel { get; set; }

        /// <summary>
        /// This is the owner window.  This must be set if you want the connecting status to get shown over the owner
        /// </summary>
        Form owner { get; set; }
        #endregion

        #region Directory Listings
        /// <summary>
        /// The result comes back as a short count or status, separate from the array. The language
        /// requires every implementation to assign directs before returning normally.
        /// </summary>
        short GetDirectories(string path, out string[] directs);
        short GetDirectories(string path, bool showShared, out string[] directs);
        short GetManagedDirectories(out string[] directs);
        short GetManagedDirectories(bool showOnlyStudents, out string[] directs);
        /// <summary>
        /// Both values are out parameters, so callers always receive assigned strings when the call
        /// returns normally.
        /// </summary>
        void GetErrorMsg(out string strErrID, out string strErrMsg);
        #endregion

        #region File Listings
        short GetFiles(string path, out string[] files);
        /// <summary>
        /// The bool reports success, but size and lastModTS must still be assigned on every normal
        /// return. When the result is false, treat them as meaningless rather than as real values.
        /// </summary>
        bool GetProperties(string path, out long size, out DateTime lastModTS);
        #endregion

        #region Write Ops
        bool CreateDirectory(string path);
        bool DeleteDirectory(string path);
        bool DeleteDirectory(string path, bool bRecursive);
        bool DeleteFile(string path);
        bool Exists(string path);
        bool Move(string oldName, string newName, bool bRename);
        bool Copy(string oldName, string newName);
        bool GetFile(string sourceName, string destName);
        bool PutFile(string sourceName, string destName);
        #endregion
        
        #region Permissions
        /*
        Edit Access Support
        */
        bool CanWriteToPath(string path);
        #endregion
    }
}
