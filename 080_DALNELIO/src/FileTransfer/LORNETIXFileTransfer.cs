/*
 * Uploads a local file as a multipart form to a fixed storage path on the domain given at
 * construction, and downloads a remote path into a local file. Both transfers start with reset and
 * stream in 10 KB chunks. Before each chunk is handled, the Progress event is raised so a handler
 * can call CancelTransfer. Outcomes are returned as a bool, with messages collected in Errors;
 * nothing is logged.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;

namespace DALNELIO.FileTransfer
{
    /// <summary>
    /// One instance keeps one cancel flag and one Errors list, which every call resets.
    /// </summary>
    internal class LORNETIXFileTransfer : IFileTransfer
    {
        private string domain;
        private bool bCancel;
        
        public int PercentComplete { get; private set; }
        public List<string> Errors { get; private set; }
        public event ProgressEvent Progress;

        /// <summary>
        /// Calling reset here means Errors is an empty list, not null, before any transfer runs.
        /// </summary>
        public LORNETIXFileTransfer( string domain )
        {
            this.domain = domain;
            reset();
        }

        /// <summary>
        /// Takes effect at the next chunk. A call made before a transfer starts is cleared by that
        /// transfer's reset.
        /// </summary>
        public void CancelTransfer()
        {
            bCancel = true;
        }

        /// <summary>
        /// Sends application, accountId, bucket and dirPath fields, then the file part. Returns
        /// true only when the cleaned server reply starts with "SUCCESS".
        /// </summary>
        public bool Upload( string applicationName, string accountId, string bucketName, string dirPath, string localFilePath )
        {
            reset();

            // Create the dictionary of form values to submit with multipart form request.
            Dictionary<string, string> dictionaryFormParameters = new Dictionary<string, string>();
            dictionaryFormParameters.Add("application", applicationName);
            dictionaryFormParameters.Add("accountId", accountId);
            dictionaryFormParameters.Add("bucket", bucketName);
            dictionaryFormParameters.Add("dirPath", dirPath);

            // Create the request to the servlet that will create the file ...

            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(domain + "/fsweb/upload_file.do");

            // Create the boundary string. 
            String boundary = "----------------------------" + DateTime.Now.Ticks.ToString("x");
            const string newline = "\r\n";
            byte[] boundarybytes = Encoding.UTF8.GetBytes( newline + "--" + boundary + newline );

            // Set values for the servlet request.
            request.ContentType = "multipart/form-data; boundary=" + boundary;
            request.Method = "POST";
            request.KeepAlive = true;
            request.Timeout = -1;
            request.Credentials = new NetworkCredential("USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER");

            using ( MemoryStream memStream = new MemoryStream() )
            {
                string formdataTemplate = "Content-Disposition: form-data; name=\"{0}\";\r\n\r\n{1}";

                // Write out all of the custom form parameters
                byte[] buf = null;
                foreach (string key in dictionaryFormParameters.Keys)
                {
                    memStream.Write(boundarybytes, 0, boundarybytes.Length);
                    buf = Encoding.UTF8.GetBytes(String.Format(formdataTemplate, key, dictionaryFormParameters[key]));
                    memStream.Write(buf, 0, buf.Length);
                }

                // Write the file boundary/headers
                memStream.Write(boundarybytes, 0, boundarybytes.Length);
                formdataTemplate = "Content-Disposition: form-data; name=\"{0}\"; filename=\"{1}\"\r\nContent-Type: application/octet-stream\r\n\r\n";
                // The name sent is the text after the last backslash, e.g. "C:\\data\\a.txt" gives
                // "a.txt". A path with no backslash gives LastIndexOf -1, so the whole path is
                // sent.
                buf = Encoding.UTF8.GetBytes(String.Format(formdataTemplate, "file", localFilePath.Substring(localFilePath.LastIndexOf("\\") + 1)));
                memStream.Write(buf, 0, buf.Length);
                
                boundarybytes = System.Text.Encoding.UTF8.GetBytes(newline + "--" + boundary + "--" + newline);
                
                using ( FileStream fileStream = new FileStream( localFilePath, FileMode.Open, FileAccess.Read ) )
                {
                    // Headers, file size and closing boundary are summed before GetRequestStream,
                    // since the length is fixed once the request stream is open.
                    request.ContentLength = memStream.Length + fileStream.Length + boundarybytes.Length;
                    using ( Stream reqStream = request.GetRequestStream() )
                    {
                        memStream.WriteTo(reqStream);

                        int bytesRead = 0;
                        var buffer = new byte[1024 * 10];
                        // read chunks of the file and write to stream until buffer drained (Read = 0 bytes)
                        long totalBytesRead = 0;
                        while ( ( bytesRead = fileStream.Read( buffer, 0, buffer.Length ) ) != 0 )
                        {
                            // Progress is raised only when a handler is attached.
                            if ( Progress != null )
                                Progress();
                            // A cancel aborts the request rather than sending a body shorter than
                            // ContentLength.
                            if ( bCancel )
                            {
                                request.Abort();
                                break;
                            }

                            reqStream.Write( buffer, 0, bytesRead );
                            totalBytesRead += bytesRead;
                            // Measured against the file's length alone, e.g. 20480 of 81920 bytes
                            // gives 25.
                            PercentComplete = (int)Math.Floor( totalBytesRead * 100f / fileStream.Length );
                        }

                        // Write the end boundary bytes.
                        if ( !bCancel )
                            reqStream.Write(boundarybytes, 0, boundarybytes.Length);
                    }
                }
            }

            bool rval = false;

            // Get response from servlet
            HttpWebResponse response = bCancel ? null : (HttpWebResponse)request.GetResponse();

            // Cancelling aborts the request without waiting for a response; it then reports only
            // the cancel message.
            if ( bCancel )
                Errors.Add( "Transfer cancelled at user request." );
            // If the response was successful check the output stream for "SUCCESS"
            else if ( response.StatusCode == HttpStatusCode.OK )
            {
                string output = "FAILURE ( There was a problem reading the http response stream. )";
                using ( StreamReader sr = new StreamReader( response.GetResponseStream() ) )
                {
                    output = sr.ReadToEnd().Replace("\r", "").Replace("\n", "").Replace("\t", "");
                    const string cleaner = "(\\s\\s)+";
                    string spaceTokenReplacement = " ";
                    Regex reg = new Regex(cleaner);

                    // Paired whitespace runs collapse to one space each, so three spaces leave
                    // two.
                    output = reg.Replace(output, spaceTokenReplacement);
                }

                if ( output.StartsWith("SUCCESS") )
                    rval = true;
                else
                {
                    // Removes the first nine characters and the final one, then splits on '|';
                    // "FAILURE ( x|y )" yields "x" and "y".
                    string[] errors = output.Substring(9, output.Length - 10).Split('|');
                    foreach (var error in errors)
                    {
                        Errors.Add(error.Trim());
                    }
                }
            }
            else
            {
                // Error statuses such as 404 normally surface as a WebException from GetResponse
                // rather than reaching this branch.
                Errors.Add("There was problem with the http request for uploading.  HTTP response code info: " + response.StatusCode.ToString());
            }
            return rval;
        }

        public bool Download(string remotePath, string localFile)
        {
            return Download(remotePath, localFile, String.Empty);
        }

        /// <summary>
        /// With a password, the POST body is "filePassword=" plus the escaped value; otherwise no
        /// body is sent. Returns true for a 200 reply copied in full.
        /// </summary>
        public bool Download(string remotePath, string localFile, string password)
        {
            reset();
            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(domain + remotePath);

            // Set values for the servlet request.
            request.Method = "POST";
            request.KeepAlive = true;
            request.Timeout = -1;
            request.Credentials = new NetworkCredential("USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER");

            if (!String.IsNullOrEmpty(password))
            {
                
                String postData = String.Format("filePassword={0}", Uri.EscapeDataString(password));
                byte[] data = Encoding.UTF8.GetBytes(postData);
                
                request.ContentType = "application/x-www-form-urlencoded";
                request.ContentLength = data.Length;
                Stream stream = request.GetRequestStream();
                stream.Write(data, 0, data.Length);
                stream.Close();
                
            }

            bool bSuccess = false;
            // Get response from servlet.
            HttpWebResponse response = (HttpWebResponse)request.GetResponse();

            // If the response was successful, create the file.
            if ( response.StatusCode == HttpStatusCode.OK )
            {
                // The local file is created or truncated only after a 200 status is confirmed.
                using ( BinaryReader reader = new BinaryReader( response.GetResponseStream() ) )
                {
                    // Any existing file is truncated before the downloaded content is written.
                    using ( FileStream fs = new FileStream( localFile, FileMode.Create, FileAccess.Write ) )
                    {
                        int bytesRead = 0;
                        long totalBytesRead = 0;
                        var buffer = new byte[1024 * 10];
                        while ( ( bytesRead = reader.Read( buffer, 0, buffer.Length ) ) != 0 )
                        {
                            if ( Progress != null )
                                Progress();
                            // A cancel drops the chunk just read, and the local file keeps only
                            // the earlier chunks.
                            if ( bCancel ) //This is set inside Progress callback invoked above
                                break;

                            fs.Write( buffer, 0, bytesRead );
                            totalBytesRead += bytesRead;
                            // E.g. 5120 of 20480 bytes gives 25, rounded down so 100 means
                            // complete.
                            PercentComplete = (int)Math.Floor( totalBytesRead * 100f / response.ContentLength );
                        }
                    }
                }

                bSuccess = true;
            }
            else
            {
                Errors.Add( "There was problem with the http request for downloading.  HTTP response code info: " + response.StatusCode.ToString() );
            }

            // Overrides the success set above, so a cancelled 200 download still returns false.
            if ( bCancel )
            {
                bSuccess = false;
                Errors.Add( "Transfer cancelled at user request." );
            }

            return bSuccess;
        }

        /// <summary>
        /// Clears progress, errors and the cancel flag so each transfer starts fresh.
        /// </summary>
        private void reset()
        {
            PercentComplete = 0;
            Errors = new List<string>();
            bCancel = false;
        }
    }
}
