/*
 * Keeps a generic queue whose contents are copied to a file on every change, so a later instance
 * given the same path can pick up the items left in it. Enqueue and Dequeue change the base
 * Queue<T> under the collection's SyncRoot lock and then call WriteQueue. WriteQueue
 * binary-serializes the whole queue, encrypts it with ProtectedData for the local machine and
 * overwrites the file, or deletes the file once the queue is empty. ReadQueue runs the reverse
 * path when a path is set or QueueExists is called: it clears the queue, decrypts and deserializes
 * the file through QueueBinder, and re-adds each item. Without a path the class acts as a locked
 * in-memory queue.
 */
using System;
using System.Security;
using System.Security.Cryptography;
using System.Collections.Generic;
using System.Collections;
using System.IO;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;


using IxvaTec.Logging;

namespace FileBackedQueue
{
    [Serializable]
    public class FBQueue<T> : Queue<T>
    {
        /// <summary>
        /// Passed as the optional entropy to both Protect and Unprotect; a file only unprotects
        /// with the same bytes it was protected with.
        /// </summary>
        private static byte[] m_EntropyBytes = { 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00 };

        /// <summary>
        /// Null means no backing file, and Enqueue and Dequeue then skip WriteQueue.
        /// </summary>
        private string m_sFileName;

        public FBQueue ()
            : base()
        {
            m_sFileName = null;
        }   // public FBQueue ()

        /// <summary>
        /// An existing file at the path is loaded at once; a missing one is left for the first
        /// Enqueue to create.
        /// </summary>
        public FBQueue (string i_sFileName)
            : base()
        {
            m_sFileName = i_sFileName;

            if (File.Exists (m_sFileName))
            {
                ReadQueue ();
            }
        }   // public FBQueue (string i_sFileName)

        public string FileName
        {
            get
            {
                return (m_sFileName);
            }

            // The new path replaces the old one without touching the old file. If nothing exists
            // at the new path, the current items stay and are written there on the next Enqueue or
            // Dequeue. Loading an existing file discards the items held in memory.
            set
            {
                m_sFileName = value;

                lock (((ICollection)this).SyncRoot)
                {
                    if (File.Exists (m_sFileName))
                    {
                        ReadQueue ();
                    }   // if (File.Exists (m_sFileName))
                }
            }
        }   // public string FileName 

        /// <summary>
        /// Hides rather than overrides Queue&lt;T&gt;.Enqueue, so a caller holding the object as a
        /// Queue&lt;T&gt; reaches the base method, with no lock and no file write.
        /// </summary>
        public new void Enqueue (T i_Request)
        {
            Logger.LogInfo ("FBQueue.Enqueue");

            lock (((ICollection)this).SyncRoot)
            {
                // The item is added before the write, so the file includes it; if WriteQueue
                // throws, the item stays in memory and the exception reaches the caller.
                base.Enqueue (i_Request);
                if (m_sFileName != null)
                {
                    WriteQueue ();
                }
            }
        }   // public void Enqueue (T i_Request)

        /// <summary>
        /// Unlike Queue&lt;T&gt;.Dequeue it does not throw on an empty queue but returns
        /// default(T), for example 0 for a queue of int or null for a reference type, so an empty
        /// queue and a stored default value look alike.
        /// </summary>
        public new T Dequeue ()
        {
            Logger.LogInfo ("FBQueue.Dequeue");

            T qResult;
            lock (((ICollection)this).SyncRoot)
            {
                if (Count > 0)
                {
                    // Removed before WriteQueue runs; if the write throws, the item has already
                    // left memory and the caller gets the exception instead of the item.
                    qResult = base.Dequeue ();

                    if (m_sFileName != null)
                    {
                        WriteQueue ();
                    }

                    return (qResult);
                }
            }

            return (default (T));
        }   // public T Dequeue ()

        /// <summary>
        /// Reads without removing and, like Dequeue, returns default(T) on an empty queue; it never
        /// touches the file.
        /// </summary>
        public new T Peek ()
        {
            Logger.LogInfo ("FBQueue.Peek");

            T qResult;
            lock (((ICollection)this).SyncRoot)
            {
                if (Count == 0)
                {
                    qResult = default (T);
                }
                else
                {
                    qResult = base.Peek ();
                }
            }

            Logger.LogInfo ("FBQueue.Peek DONE");
            return (qResult);
        }   // public T Peek ()

        /// <summary>
        /// Reloads the file, replacing whatever is in memory, and reports whether it held any item;
        /// without a path or a file it returns false and leaves the queue as it is.
        /// </summary>
        public bool QueueExists ()
        {
            bool bResults = false;

            if (m_sFileName != null)
            {
                lock (((ICollection)this).SyncRoot)
                {
                    if (File.Exists (m_sFileName))
                    {
                        ReadQueue ();
                        bResults = (Count > 0);
                    }
                }
            }

            return (bResults);
        }   // public bool QueueExists ()

        private void WriteQueue ()
        {
            Logger.LogInfo ("FBQueue.WriteQueue - Count = {0}", Count.ToString ());

            // The whole queue is written each time. When the queue is empty the file is removed
            // instead of written empty, and File.Delete does not fail when the file is already
            // gone.
            if (Count > 0)
            {
                // Serialize the object into a MemoryStream.
                /* 
                Save the queue

                The following code serializes the queue to a byte array called unencryptedBytes and a byte array is returned with the encrypted raw data. To decrypt the data, call ProtectedData.Unprotect and place the return value in a byte array. 
                */

                BinaryFormatter qFormatter = new BinaryFormatter ();
                MemoryStream qMemoryStream = new MemoryStream ();

                try
                {
                    // Serializes this instance, the m_sFileName field included, which is why
                    // ReadQueue casts the result back to FBQueue<T>.
                    qFormatter.Serialize (qMemoryStream, this);
                }
                catch (SerializationException e)
                {
                    Logger.LogException ("FBQueue.WriteQueue Serialization", e);
                    throw e;
                }

                byte[] qDataToEncrypt = qMemoryStream.ToArray ();

                // LocalMachine scope lets the bytes be unprotected only on the machine that wrote
                // them, under any account there; a file copied elsewhere fails in ReadQueue.
                byte[] qEncryptedArray = ProtectedData.Protect (qDataToEncrypt,
                                                                 m_EntropyBytes,
                                                                 DataProtectionScope.LocalMachine);

                try
                {
                    // WriteAllBytes replaces the previous file rather than appending to it.
                    File.WriteAllBytes (m_sFileName, qEncryptedArray);
                }
                catch (Exception e)
                {
                    Logger.LogException ("FBQueue.WriteQueue WriteAllBytes", e);
                    throw e;
                }
            }   // if (Count > 0)
            else
            {
                Logger.LogInfo ("FBQueue.WriteQueue - Delete queue file {0}", m_sFileName);
                File.Delete (m_sFileName);
                Logger.LogInfo ("FBQueue.WriteQueue - Queue file {0}", File.Exists (m_sFileName) ? "exists" : "does not exist");
            }   // else if (Count > 0)
        }   // private void WriteQueue ()

        private void ReadQueue ()
        {
            Logger.LogInfo ("FBQueue.ReadQueue - Reading queue from file.");
            // Clearing first makes the file replace the in-memory items instead of adding to them.
            Clear ();

            // Read all bytes from file
            FileInfo qFileInfo = new FileInfo (m_sFileName);
            long lFileLength = qFileInfo.Length;
            int iBytesToRead = (int)qFileInfo.Length;

            if (lFileLength == 0)
            {
                Logger.LogInfo ("FBQueue.ReadQueue - queue file empty {0}", m_sFileName);
                File.Delete (m_sFileName);
                Logger.LogInfo ("FBQueue.ReadQueue - queue file Deleted");
                return;
            }

            // The int cast wraps for files over int.MaxValue bytes: a 3,000,000,000-byte file
            // casts to -1,294,967,296, so the long length is larger and this throws before any
            // buffer is allocated.
            if (lFileLength > iBytesToRead)
            {
                throw new ArgumentOutOfRangeException ("File too large.");
            }

            FileStream qFileStream = new FileStream (m_sFileName, FileMode.Open, FileAccess.Read);
            byte[] qEncryptedArray = new byte[iBytesToRead];
            qFileStream.Read (qEncryptedArray, 0, iBytesToRead);
            qFileStream.Close ();

            /*
            Retrieve the queue
            
            After serializing the stored queue as an encrypted byte array, you can retrieve it by decrypting it back into a queue.
            */
            byte[] qDecryptedArray = null;
            try
            {
                // A file that will not unprotect, such as one written on another machine or with
                // other entropy, is deleted and the queue is left empty without an exception.
                qDecryptedArray = ProtectedData.Unprotect (qEncryptedArray,
                                                             m_EntropyBytes,
                                                             DataProtectionScope.LocalMachine);
            }
            catch (Exception e)
            {
                Logger.LogInfo ("FBQueue.ReadQueue - Decrypt exception: {0}", e.Message);
                File.Delete (m_sFileName);
                Logger.LogInfo ("FBQueue.ReadQueue - queue file Deleted");
                return;
            }

            MemoryStream qUnEncryptedStream = new MemoryStream (qDecryptedArray);

            try
            {
                Logger.LogInfo ("FBQueue.ReadQueue - Deserializing into queue.");

                BinaryFormatter qFormatter = new BinaryFormatter ();
                qFormatter.Binder = new QueueBinder ();

                // The deserialized queue is a separate instance. Its items are copied in FIFO
                // order with base.Enqueue, so loading neither triggers WriteQueue nor logs as the
                // public Enqueue does.
                foreach (var item in (FBQueue<T>)qFormatter.Deserialize (qUnEncryptedStream))
                {
                    base.Enqueue (item);
                }

                Logger.LogInfo ("FBQueue.ReadQueue - DONE: Deserializing into queue.");
            }
            catch (SerializationException e)
            {
                // If deserialization fails the queue stays empty and the file is kept, so the next
                // read meets the same file.
                Logger.LogException ("FBQueue.ReadQueue - Deserializing into queue.", e);
                throw e;
            }
        }   // private void ReadQueue ()

        // Binds only the types that a queue of T is written with: the queue, T and the enums that T's
        // assembly declares. A file that names any other type is refused before it is created.
        private sealed class QueueBinder : SerializationBinder
        {
            /// <summary>
            /// Type.GetType returns null for a name it cannot resolve, which also ends in the
            /// exception below. A resolved type must equal the queue type or T exactly, so
            /// subclasses of T are refused.
            /// </summary>
            public override Type BindToType (string assemblyName, string typeName)
            {
                Type type = Type.GetType (typeName + ", " + assemblyName);
                if (type != null && (type == typeof (FBQueue<T>) || type == typeof (T) || (type.IsEnum && type.Assembly == typeof (T).Assembly)))
                {
                    return type;
                }
                throw new SerializationException ("FBQueue.ReadQueue - the queue file holds a type that a queue of " + typeof (T).Name + " does not: " + typeName);
            }
        }
    }   // public class FBQueue<T> : Queue<T>
}   // namespace FileBackedQueue
