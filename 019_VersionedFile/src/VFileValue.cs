/*
 * Holds the version, file type and dirty flag that VFile keeps per file path in its file-backed
 * map, with custom serialization so the three values can be written and read back.
 */
namespace VersionedFile
{
	using System;
	using System.Runtime.Serialization;

	[Serializable] 
	public class VFileValue : ISerializable 
	{ 
		/// <summary>
		/// i_FileType carries the int value of VFile.VFileType.
		/// </summary>
		public VFileValue( int i_Version, int i_FileType, bool i_Dirty ) 
		{ 
			m_Version = i_Version; 
			m_FileType = i_FileType; 
			m_Dirty = i_Dirty; 
		} 
		public int Version 
		{ 
			get { return m_Version; } 
			set { m_Version = value; } 
		} 
		public int FileType 
		{ 
			get { return m_FileType; } 
			set { m_FileType = value; } 
		} 
		public bool Dirty 
		{ 
			get { return m_Dirty; } 
			set { m_Dirty = value; } 
		} 

		/// <summary>
		/// Reads back the three names GetObjectData writes, so renaming a key on one side alone
		/// breaks reading previously stored entries.
		/// </summary>
		public VFileValue( SerializationInfo info, StreamingContext context ) 
		{ 
			if( info == null ) 
			{ 
				throw new System.ArgumentNullException("info"); 
			} 

			m_Version = info.GetInt32("Version"); 
			m_FileType = info.GetInt32("FileType"); 
			m_Dirty = info.GetBoolean("Dirty"); 
		} 
    
		public void GetObjectData( SerializationInfo info, StreamingContext context ) 
		{ 
			if( info == null ) 
			{ 
				throw new System.ArgumentNullException("info"); 
			} 

			info.AddValue("Version", m_Version); 
			info.AddValue("FileType", m_FileType); 
			info.AddValue("Dirty", m_Dirty); 
		}

		private int m_Version;
		private int m_FileType;
		private bool m_Dirty;
	}

}
