/*
 * Keeps a local per-user file in step with a version number that the K3000Access service reports.
 * The version and a dirty flag for each file are kept in a file-backed map keyed by file path, and
 * all VFile objects of one user directory share that map. The constructor opens the map;
 * GetLatestVersion then compares the version stored there with the service's version and, when the
 * service is newer, has the service write the file and records the new version. MakeDirty flags
 * the file's entry as changed locally.
 */
namespace VersionedFile
{
	using System;
	using System.Collections.Generic;
	using System.Linq;
	using System.IO;
	using FileBackedMap;
	using PribeRex;

	public class VFile
	{
		/// <summary>
		/// Each map entry stores this type as an int: VFILE_UNDEFINED is -1 and the others count up
		/// from 0.
		/// </summary>
		public enum VFileType
		{
			VFILE_UNDEFINED = -1,
			VFILE_PREFERENCES = 0,
			VFILE_WORDLIST,
			VFILE_OCRCORRECTIONS,
			VFILE_PRONUNCIATION,
			VFILE_TOOLBARSET,
			VFILE_PAGEINFO,
			VFILE_MODUITOOLBARSET,
			VFILE_LOCALPAGEINFO
		}
		
		/// <summary>
		/// When K3000Access has no session of its own and the session id equals this value,
		/// CheckServerVersionNumber returns 0 without asking the service.
		/// </summary>
		public static string OfflineModeSessionId = "89439961-961A-43D6-8791-961CE04B8BE9";

		/// <summary>
		/// Joins the directory and a fixed map name with a backslash and checks nothing, so a
		/// directory that already ends in a backslash yields a doubled one.
		/// </summary>
		public static string MapFileName( string i_sUserDir )
		{
			return i_sUserDir + @"\K3000Versions.k3v";
		}

		public VFile( string i_sFileName, VFileType i_vft, string i_UserID, string i_SessionID, string i_sUserDir ) :
			this( i_sFileName, i_vft, i_UserID, i_SessionID, i_sUserDir, null )
		{
		}

		public VFile( string i_sFileName, VFileType i_vft, string i_UserID, string i_SessionID, string i_sUserDir, string i_sItemName )
		{
			m_sFileName = i_sFileName;
			m_VFileType = i_vft;
			m_UserID = i_UserID;
			m_SessionID = i_SessionID;

			m_sMapFileName = MapFileName( i_sUserDir );

			m_sItemName = i_sItemName;

			// -1 marks that GetLatestVersion has not yet done its work for this object.
			m_CurVersion = -1;

			// VFiles of one user directory share the map that the most recent of them built.
			s_FileVersionMaps[ m_sMapFileName ] = new FBMap<string, VFileValue>( m_sMapFileName );
		}

		/// <summary>
		/// Returns 0 in offline mode without contacting the service. Otherwise it asks the service
		/// for the version of this file type; toolbar sets are fixed at 1, and VFILE_UNDEFINED
		/// stays 0.
		/// </summary>
		private int CheckServerVersionNumber() 
		{
			int nServerVersion = 0;
			PribeRex.K3000Access lornetixA = PribeRex.K3000Access.GetInstance() ;

			if( string.IsNullOrEmpty(lornetixA.SessionId) && m_SessionID.Equals( OfflineModeSessionId ) )
			{
				return nServerVersion;
			}
			else
			{
				switch( m_VFileType ) 
				{
					case VFileType.VFILE_PREFERENCES:
						nServerVersion = lornetixA.ReadPreferencesVersionNumber( m_UserID );
						break;
					case VFileType.VFILE_WORDLIST:
						nServerVersion = lornetixA.ReadWordListVersionNumber( m_UserID, m_sItemName );
						break;
					case VFileType.VFILE_OCRCORRECTIONS:
						nServerVersion = lornetixA.ReadOCRCorrectionsVersionNumber( m_UserID );
						break;
					case VFileType.VFILE_PRONUNCIATION:
						nServerVersion = lornetixA.ReadVoiceEngineVersionNumber( m_UserID, m_sItemName );
						break;
					case VFileType.VFILE_TOOLBARSET:
						nServerVersion = 1;
						break;
					case VFileType.VFILE_PAGEINFO:
						nServerVersion = lornetixA.ReadPageInfoVersionNumber( m_UserID );
						break;
					case VFileType.VFILE_MODUITOOLBARSET:
						nServerVersion = lornetixA.ReadModUIToolbarSetVersionNumber( m_UserID, m_sItemName );
						break;
					case VFileType.VFILE_LOCALPAGEINFO:
						nServerVersion = lornetixA.ReadLocalPageInfoVersionNumber( m_UserID );
						break;
				}
			}

			return nServerVersion;
		}

		/// <summary>
		/// Returns 0 when the file is missing on disk, even if the map holds an entry for it, and 0
		/// when the map has no entry; otherwise it returns the stored version.
		/// </summary>
		private int CheckLocalVersionNumber() 
		{
			int nLocalVersion = 0;

			if( !System.IO.File.Exists( m_sFileName ) ) 
			{
				return 0;
			}

			if( FileVersionMap.MapExists() && FileVersionMap.Keys.Contains( m_sFileName ) ) 
			{
				nLocalVersion = FileVersionMap[ m_sFileName ].Version;
			}

			return nLocalVersion;
		}

		public void GetLatestVersion() 
		{
			try
			{
				// Once m_CurVersion holds a non-negative version, later calls skip this block
				// entirely.
				if( m_CurVersion < 0 ) 
				{
					m_CurVersion = CheckLocalVersionNumber();

					int serverVersion = CheckServerVersionNumber();

					// A server version of 0 keeps the local copy and records its version as dirty.
					if( serverVersion == 0 ) // assuming a version number of 0 is only for special local installation.
					{
						FileVersionMap.Add( m_sFileName, new VFileValue( m_CurVersion /* version*/, (int)m_VFileType, true /*dirty*/ ) );
					}
					else if( serverVersion > m_CurVersion ) 
					{
						PribeRex.K3000Access lornetixA = PribeRex.K3000Access.GetInstance() ;
						switch( m_VFileType ) 
						{
							case	VFileType.VFILE_PAGEINFO:
							{
								lornetixA.ReadPageInfo( m_UserID, m_sFileName );
								break;
							}

							case	VFileType.VFILE_LOCALPAGEINFO:
							{
								lornetixA.ReadLocalPageInfo( m_UserID, m_sFileName );
								break;
							}

							case VFileType.VFILE_PREFERENCES:
							{
								lornetixA.ReadPreferences( m_UserID, m_sFileName );
								break;
							}

							case VFileType.VFILE_WORDLIST:
							{
								lornetixA.ReadWordList( m_UserID, m_sItemName, m_sFileName );
								break;
							}

							case VFileType.VFILE_OCRCORRECTIONS:
							{
								lornetixA.ReadOCRCorrections( m_UserID, m_sFileName );
								break;
							}

							case VFileType.VFILE_PRONUNCIATION:
							{
								lornetixA.ReadPronunciations( m_UserID, m_sItemName, m_sFileName );
								break;
							}

							case VFileType.VFILE_TOOLBARSET:
							{
								lornetixA.ReadToolbarSet( m_UserID, m_sItemName, m_sFileName );
								break;
							}

							case VFileType.VFILE_MODUITOOLBARSET:
							{
								lornetixA.ReadModUIToolbarSet( m_UserID, m_sItemName, m_sFileName );
								break;
							}
						}

						// These run after the download, so neither the object nor the map reaches
						// the server version unless the service call returned without throwing.
						m_CurVersion = serverVersion;
						FileVersionMap.Add( m_sFileName, new VFileValue( m_CurVersion, (int)m_VFileType, false ) );
					}
				}
			}
			catch( System.Exception e )
			{
				throw e;
			}
		}

    	/// <summary>
    	/// Writes an entry only when the file's entry is not already dirty, storing the current
    	/// local version, which is 0 if the file is missing.
    	/// </summary>
    	public void MakeDirty()
		{
			try
			{
				bool	bDirty = false;

				if( FileVersionMap.MapExists() && FileVersionMap.Keys.Contains( m_sFileName ) )
				{
					bDirty = FileVersionMap[ m_sFileName ].Dirty;
				}
				
				if( !bDirty )
				{
					FileVersionMap.Add( m_sFileName, new VFileValue( CheckLocalVersionNumber(), (int)m_VFileType, true ) );
				}		
			}
			catch( System.Exception e )
			{
				throw e;
			}
		}

		private string m_sFileName;
		private VFileType m_VFileType;
		private string m_UserID;
		private string m_SessionID;
		private string m_sItemName;
		private int m_CurVersion;
    	/// <summary>
    	/// Holds one map per map path across all VFile objects; FileVersionMap finds this object's
    	/// map here by m_sMapFileName, which the constructor stored.
    	/// </summary>
    	private static Dictionary<string, FBMap<string, VFileValue>>  s_FileVersionMaps = new Dictionary<string, FBMap<string, VFileValue>>();
		private FBMap<string, VFileValue> FileVersionMap
		{
			get { return s_FileVersionMaps[ m_sMapFileName ]; }
		}
		private string m_sMapFileName;
	}
}
