using System;
using System.Collections.Generic;
using System.Security;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.IO;
using System.Security.Cryptography;

namespace FileBackedMap
{
    [Serializable]
    public class FBMap<TK,TV> : Dictionary<TK,TV>, ISerializable
    {
        //create new map
        public FBMap()
        {
            m_sFileName = null;
        }

        //open/create FBMap file using file name provided; can be .fbm or any file type
        //file should exist, if it does not exists, it will be created, provided the path is valid
        public FBMap(string i_sFileName)
        {
            m_sFileName = i_sFileName;
            if(File.Exists(m_sFileName))
            {
                ReadMap();
            }
        }
        public FBMap(SerializationInfo info, StreamingContext context) : base(info,context)
        {}

        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            if (info == null)
                throw new ArgumentNullException("info");
            base.GetObjectData(info, context);
        }

        //FileName used to read or write a physical file for this map.
        public String FileName
        {
            get { return m_sFileName; }
            set 
            { 
                m_sFileName = value;
                if (File.Exists(m_sFileName))
                {
                    ReadMap();
                }
            }
        }

        //Add a key and value to Map and persist to file; if FileName not set, behaves as in memory Dictionary
        public void Add(TK i_Key, TV i_Value)
        {
            lock (((System.Collections.ICollection)this).SyncRoot)
            {
                this[i_Key] = i_Value;
                if (m_sFileName != null)
                {
                    WriteMap();
                }
            }
        }

        //Remove value stored for given key and persist map to file; if file does not exist, behaves as in memory Dictionary
        public void Remove(TK i_Key)
        {
            System.Collections.ICollection l_oKeys = this;
            if (l_oKeys.Count > 0)
            {
                lock (l_oKeys.SyncRoot)
                {
                    base.Remove(i_Key);
                    if (m_sFileName != null)
                    {
                        WriteMap();
                    }
                }
            }
        }

        //returns true if there is a valid FileName for this map;
        //use this to determine if map will be persisted to disk
        public Boolean MapExists()
        {
            return ((m_sFileName != null) && (this.Count > 0));
        }

        //write the FBMap to the current file
        private void WriteMap()
        {
            try
            {
                if (this.Count > 0)
                {
                    BinaryFormatter l_Formatter = new BinaryFormatter();
                    MemoryStream l_MemStrm = new MemoryStream();
                    l_Formatter.Serialize(l_MemStrm, this);
                    Byte[] l_EncryptedData = ProtectedData.Protect(l_MemStrm.ToArray(), m_EntropyBytes, DataProtectionScope.LocalMachine);
                    File.WriteAllBytes(m_sFileName, l_EncryptedData);
                }
                else
                {
                    File.Delete(m_sFileName);
                }
            }
            catch (Exception l_Except)
            {
                throw l_Except;
            }
        }

        //read teh FBMap from the current file
        private void ReadMap()
        {
            if (File.Exists(m_sFileName))
            {
                FileInfo l_FileInfo = new FileInfo(m_sFileName);
                Int64 l_fileLen = l_FileInfo.Length;
                if (l_fileLen == 0)
                {
                    return;
                }
                Int32 l_nMaxSz = (Int32)l_FileInfo.Length;
                if (l_fileLen > l_nMaxSz)
                {
                    throw new ArgumentOutOfRangeException("File too large.");
                }
                try
                {
                    Byte[] l_EncryptedData = File.ReadAllBytes(m_sFileName);
                    Byte[] l_DecryptedData = ProtectedData.Unprotect(l_EncryptedData, m_EntropyBytes, DataProtectionScope.LocalMachine);
                    MemoryStream l_MemStrm = new System.IO.MemoryStream(l_DecryptedData);
                    BinaryFormatter l_Formatter = new BinaryFormatter();
                    l_Formatter.Binder = new MapBinder();
                    FBMap<TK,TV> l_Map = (FBMap<TK,TV>)l_Formatter.Deserialize(l_MemStrm);
                    //sync Map with what was read
                    Dictionary<TK,TV>.Enumerator l_Enumr = l_Map.GetEnumerator();
                    ((System.Collections.IEnumerator)l_Enumr).Reset();
                    while (l_Enumr.MoveNext())
                    {
                        this.Add(l_Enumr.Current.Key, l_Enumr.Current.Value);
                    }
                }
                catch (SerializationException l_Except)
                {
                    throw l_Except;
                }
            }
        }
        private string m_sFileName;
        //stuff for file encryption
        private static byte[] m_EntropyBytes =
        {
            0, 0, 0, 0, 0, 0, 0
        };

        //binds only the types a map of TK to TV is written with: the map, its pairs, the default comparer of TK,
        //TK and TV; a file that names any other type is refused before it is created
        private sealed class MapBinder : SerializationBinder
        {
            public override Type BindToType(string assemblyName, string typeName)
            {
                Type type = Type.GetType(typeName + ", " + assemblyName);
                if (type != null && (type == typeof(FBMap<TK,TV>) || type == typeof(KeyValuePair<TK,TV>) || type == EqualityComparer<TK>.Default.GetType() || type == typeof(TK) || type == typeof(TV)))
                {
                    return type;
                }
                throw new SerializationException("The map file holds a type that a map of " + typeof(TK).Name + " to " + typeof(TV).Name + " does not: " + typeName);
            }
        }

    }
}
