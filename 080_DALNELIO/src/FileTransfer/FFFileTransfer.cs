/*
 * Transfers files over HTTP to and from a server whose base address is given at construction.
 * Download POSTs to that base plus a remote path and streams the reply into a local file. Upload
 * sends a multipart form carrying member ids, a relative path and the file's bytes to a fixed
 * upload path. Both start with reset, so PercentComplete, Errors and the cancel flag describe only
 * the latest transfer. In each chunk loop the Progress event is raised before the cancel flag is
 * read, which lets a handler call CancelTransfer and stop the loop at that chunk.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

using IxvaTec.Logging;

namespace DALNELIO.FileTransfer
{
    /// <summary>
    /// One instance holds a single cancel flag and a single Errors list, so calls running at the
    /// same time on one instance would share and reset the same state.
    /// </summary>
    public class FFFileTransfer : IFileTransfer
    {
        private string m_Domain;
        
        /// <summary>
        /// Set by CancelTransfer and cleared by reset. The transfer loops read it once per chunk,
        /// right after raising Progress.
        /// </summary>
        private bool m_bCancel;

        /// <summary>
        /// Whole percent, rounded down, updated only after a chunk has been written.
        /// </summary>
        public int PercentComplete { get; private set; }
        /// <summary>
        /// Replaced with a new list by reset. The constructor does not call reset, so this stays
        /// null until the first Download or Upload.
        /// </summary>
        public List<string> Errors { get; private set; }
        public event ProgressEvent Progress;

        public FFFileTransfer( string i_Domain )
        {
            m_Domain = i_Domain;
        }

        /// <summary>
        /// Only sets the flag, so the transfer stops at the next chunk. A call made before a
        /// transfer starts is cleared by that transfer's reset.
        /// </summary>
        public void CancelTransfer()
        {
            m_bCancel = true;
            Logger.LogWarning( "FFFileTransfer.CancelTransfer" );
        }

        public bool Download( string remotePath, string localFile)
        {
            return Download(remotePath, localFile, String.Empty);
        }

        /// <summary>
        /// A non-empty password is sent as a form body; otherwise the POST has no body. Returns
        /// true only for a 200 response whose body was copied in full. A cancel, or any other
        /// status, returns false and adds a message to Errors.
        /// </summary>
        public bool Download(string remotePath, string localFile, string password)
        {
            Logger.LogInfo("FFFileTransfer.Download start. Domain: {0} RemotePath: {1} LocalFile: {2}", m_Domain, remotePath, localFile);
            reset();

            // Create the request to the servlet that will create the file ...

            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(m_Domain + remotePath);

            // Set values for the servlet request.
            request.Method = "POST";
            request.KeepAlive = true;
            // -1 disables the timeout, so a server that stalls keeps this call waiting.
            request.Timeout = -1;
            request.Credentials = new NetworkCredential("USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER");
            // The body must be fully written and its stream closed before GetResponse is called.
            if (!String.IsNullOrEmpty(password))
            {
                request.ContentType = "application/x-www-form-urlencoded";
                // EscapeDataString keeps reserved characters out of the form, e.g. "a b&c" becomes
                // "filePassword=a%20b%26c".
                String postData = String.Format("filePassword={0}", Uri.EscapeDataString(password));
                byte[] data = Encoding.UTF8.GetBytes(postData);
                // Set before GetRequestStream, since the length cannot be changed once the request
                // stream is open.
                request.ContentLength = data.Length;
                Stream stream = request.GetRequestStream();
                stream.Write(data, 0, data.Length);
                stream.Close();

            }

            bool bSuccess = false;
            long totalBytesRead = 0;
            // Get response from servlet
            HttpWebResponse response = (HttpWebResponse)request.GetResponse();
            // If the response was successful, create the file.
            if (response.StatusCode == HttpStatusCode.OK)
            {
                // The reader and file stream are disposed even if a read or write throws, but the
                // exception itself still leaves the method.
                using (BinaryReader reader = new BinaryReader( response.GetResponseStream() ))
                {
                    // Create truncates an existing local file, so none of its old bytes remain
                    // after the new data.
                    using (FileStream fs = File.Create(localFile))
                    {
                        int bytesRead = 0;
                        // Chunks are up to 10 KB, so Progress fires once per chunk of that size or
                        // smaller.
                        var buffer = new byte[1024 * 10];
                        while ((bytesRead = reader.Read(buffer, 0, buffer.Length)) != 0)
                        {
                            // Progress is raised only when a handler is attached.
                            if (Progress != null)
                                Progress();
                            // The chunk just read is dropped. The local file keeps only the bytes
                            // written before the cancel.
                            if (m_bCancel) //This is set inside Progress callback invoked above
                                break;

                            fs.Write(buffer, 0, bytesRead);
                            totalBytesRead += bytesRead;
                            // For example, 5120 of 20480 bytes gives floor(25.0) = 25. Rounding
                            // down means 100 appears only once every byte is in.
                            PercentComplete = (int)Math.Floor(totalBytesRead * 100f / response.ContentLength);
                        }
                    }
                }

                // Set even when the loop ended by cancel; the cancel check below turns it back to
                // false.
                bSuccess = true;
            }
            else
            {
                // Error statuses such as 404 normally reach the caller as a WebException from
                // GetResponse, not through this branch.
                Errors.Add("There was problem with the http request for downloading.  HTTP response code info: " + response.StatusCode.ToString());
                Logger.LogError("FFFileTransfer.Download - There was problem with the http request for downloading.  HTTP response code info: {0}", response.StatusCode);
            }

            // Checked after the status branch, so a cancelled transfer reports false whatever the
            // status was.
            if ( m_bCancel )
            {
                bSuccess = false;
                Errors.Add("Transfer cancelled at user request.");
                Logger.LogWarning("FFFileTransfer.Download - Transfer cancelled at user request");
            }

            Logger.LogInfo("FFFileTransfer.Download end. Result: {0} TotalBytesRead: {1}", bSuccess, totalBytesRead);
            return bSuccess;
        }

        /// <summary>
        /// Called at the start of each transfer, so a cancel request or errors from an earlier call
        /// do not carry over.
        /// </summary>
        private void reset()
        {
            PercentComplete = 0;
            Errors = new List<string>();
            m_bCancel = false;
        }

        /// <summary>
        /// The file name sent to the server is the filename argument, not taken from localFilePath.
        /// Returns true only when the server's cleaned-up reply starts with "SUCCESS"; otherwise
        /// the reply's messages go into Errors.
        /// </summary>
        public bool Upload( string userMemberId, string owningMemberId, string filename, string ulOwnerRelativePath, string localFilePath )
        {
            Logger.LogInfo("FFFileTransfer.Upload start. MbrId: {0} OwnerId: {1} UL Path: {2} Local Path: {3}", userMemberId, owningMemberId, ulOwnerRelativePath, localFilePath);
            reset();

            // Create the dictionary of form values to submit with multipart form request.
            Dictionary<string, string> dictionaryFormParameters = new Dictionary<string, string>();
            dictionaryFormParameters.Add("userMemberId", userMemberId);
            dictionaryFormParameters.Add("ownerMemberId", owningMemberId);
            dictionaryFormParameters.Add("relativePath", ulOwnerRelativePath);

            // Create the request to the servlet that will create the file ...

            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(m_Domain + "/fireflyweb/ul2/upload_file.do");

            // Create the boundary string. 
            String boundary = "----------------------------" + DateTime.Now.Ticks.ToString("x");
            const string newline = "\r\n";
            // Every part begins with CRLF, "--", the boundary and CRLF. The boundary is built from
            // the clock's tick count in hex, which keeps it unlikely to appear inside the file
            // data.
            byte[] boundarybytes = Encoding.UTF8.GetBytes( newline + "--" + boundary + newline );

            // Set values for the servlet request.
            request.ContentType = "multipart/form-data; boundary=" + boundary;
            request.Method = "POST";
            request.KeepAlive = true;
            request.Timeout = -1;
            request.Credentials = new NetworkCredential("USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER");

            // The headers are built in memory first so their exact byte count is known for
            // ContentLength before anything is sent.
            using ( MemoryStream memStream = new MemoryStream() )
            {
                string formdataTemplate = "Content-Disposition: form-data; name=\"{0}\";\r\n\r\n{1}";

                // Write out all of the custom form parameters
                byte[] buf = null;
                // Each form field becomes its own part: a boundary line, a Content-Disposition
                // header, a blank line and then the value.
                foreach (string key in dictionaryFormParameters.Keys)
                {
                    memStream.Write(boundarybytes, 0, boundarybytes.Length);
                    buf = Encoding.UTF8.GetBytes(String.Format(formdataTemplate, key, dictionaryFormParameters[key]));
                    memStream.Write(buf, 0, buf.Length);
                }

                // Write the file boundary/headers
                memStream.Write(boundarybytes, 0, boundarybytes.Length);
                formdataTemplate = "Content-Disposition: form-data; name=\"{0}\"; filename=\"{1}\"\r\nContent-Type: application/octet-stream\r\n\r\n";
                // The file part's header ends with a blank line, so the raw file bytes written
                // later follow it directly.
                buf = Encoding.UTF8.GetBytes(String.Format(formdataTemplate, "file", filename));
                memStream.Write(buf, 0, buf.Length);
                
                // The variable now holds the closing delimiter, with "--" after the boundary. Its
                // length, not the opening one's, is counted in ContentLength.
                boundarybytes = System.Text.Encoding.UTF8.GetBytes(newline + "--" + boundary + "--" + newline);
                
                using ( FileStream fileStream = new FileStream( localFilePath, FileMode.Open, FileAccess.Read ) )
                {
                    // The header bytes, file size and closing boundary are summed up front. A
                    // cancel writes fewer file bytes than this total, so the request is aborted
                    // instead of being completed short.
                    request.ContentLength = memStream.Length + fileStream.Length + boundarybytes.Length;
                    // The header bytes go out first, then the file in chunks, then the closing
                    // boundary, matching the order summed above.
                    using ( Stream reqStream = request.GetRequestStream() )
                    {
                        memStream.WriteTo(reqStream);

                        int bytesRead = 0;
                        var buffer = new byte[1024 * 10];
                        // read chunks of the file and write to stream until buffer drained (Read = 0 bytes)
                        long totalBytesRead = 0;
                        while ( ( bytesRead = fileStream.Read( buffer, 0, buffer.Length ) ) != 0 )
                        {
                            if ( Progress != null )
                                Progress();
                            if ( m_bCancel )
                            {
                                // Aborting drops the connection, so a body shorter than the
                                // declared length is never sent as complete.
                                request.Abort();
                                break;
                            }

                            reqStream.Write( buffer, 0, bytesRead );
                            totalBytesRead += bytesRead;
                            // Measured against the file's length only, leaving out header bytes;
                            // e.g. 10240 of 40960 file bytes gives 25.
                            PercentComplete = (int)Math.Floor( totalBytesRead * 100f / fileStream.Length );
                        }

                        // Write the end boundary bytes.
                        if ( !m_bCancel )
                            reqStream.Write(boundarybytes, 0, boundarybytes.Length);
                    }
                }
            }

            bool rval = false;

            // Get response from servlet
            HttpWebResponse response = m_bCancel ? null : (HttpWebResponse)request.GetResponse();

            // A cancelled upload skips GetResponse, so response stays null and only the cancel
            // message is recorded.
            if ( m_bCancel )
            {
                Errors.Add( "Transfer cancelled at user request." );
                Logger.LogWarning("FFFileTransfer.Upload - Transfer cancelled at user request");
            }
            // If the response was successful check the output stream for "SUCCESS"
            else if (response.StatusCode == HttpStatusCode.OK)
            {
                string output = "FAILURE ( There was a problem reading the http response stream. )";
                using ( StreamReader sr = new StreamReader( response.GetResponseStream() ) )
                {
                    // Line breaks and tabs are removed first, so a reply spread over several lines
                    // becomes one string.
                    output = sr.ReadToEnd().Replace("\r", "").Replace("\n", "").Replace("\t", "");
                    const string cleaner = "(\\s\\s)+";
                    string spaceTokenReplacement = " ";
                    Regex reg = new Regex(cleaner);

                    // Each run of paired whitespace becomes one space. Four spaces become one,
                    // while three become two (one pair matched, one left over).
                    output = reg.Replace(output, spaceTokenReplacement);
                }

                // Any reply not starting with "SUCCESS" is parsed as a failure message.
                if ( output.StartsWith("SUCCESS") )
                    rval = true;
                else
                {
                    // Drops the first nine characters and the last one, then splits on '|'. For
                    // example, "FAILURE ( a | b )" becomes " a | b ", which yields the errors "a"
                    // and "b".
                    string[] errors = output.Substring(9, output.Length - 10).Split('|');
                    foreach (var error in errors)
                    {
                        Errors.Add(error.Trim());
                        Logger.LogError("FFFileTransfer.Upload - [{0}]", error);
                    }
                }
                   
            }
            else
            {
                // Reached for statuses that GetResponse returns without throwing, other than 200.
                Errors.Add("There was problem with the http request for uploading.  HTTP response code info: " + response.StatusCode.ToString());
                Logger.LogError("FFFileTransfer.Upload - There was problem with the http request for uploading.  HTTP response code info: {0}", response.StatusCode);
            }

            Logger.LogInfo("FFFileTransfer.Upload end. Result: {0}", rval);
            return rval;
        }
    }
}
