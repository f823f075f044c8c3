/*
 * Caches an INI file's key/value pairs per section and answers reads from that cache, while writes
 * and deletions go straight to the file through the Win32 profile API. The file is parsed lazily
 * on the first read. _SectionNames and _ItemNameList are parallel lists, so the dictionary at
 * index i holds the items of the section named at index i. Set and delete keep the cache in step
 * only once it is loaded, and changing the file name drops the cache.
 */
using System;
using System.IO;
using System.Text;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace IniFileIO
{
	public class IniFileIO
	{
		/// <summary>
		/// Passing a null value removes the key from the file, which DeleteProfileItem relies on.
		/// </summary>
		[DllImport("KERNEL32.DLL")]
		protected internal static extern bool WritePrivateProfileString(
			string lpAppName, string lpKeyName,
			string lpString, string lpFileName );

		private bool _FileLoaded;
		private string _IniFileName;																/* INI filename */
		private List<string> _SectionNames;															/* List of section names */
		/// <summary>
		/// Each dictionary compares keys case-insensitively under the current culture.
		/// </summary>
		private List<Dictionary<string, string>> _ItemNameList;		/* List of item name/value pairs */

		public IniFileIO()
		{
			_FileLoaded = false;
			_IniFileName = "";
			_SectionNames = new List<string>( 20 );
			_ItemNameList = new List<Dictionary<string, string>>( 20 );
		}
		~IniFileIO()
		{
			Clear();
		}
// INI filename
		public string IniFileName {
			get{
				return _IniFileName;
			}
			set{
				// Clear also blanks the name, so the new value must be assigned after it.
				if( _IniFileName != value ) {
					Clear();
					_IniFileName = value; }
			}
		}
// Read profile item
		public string GetProfileItem( string SectionName, string KeyName )
		{
			if( !_FileLoaded ) {
				if( !LoadIniFile() ) {
					return ""; }
			}

			string val = "";
			int secIdx = GetSectionIdx( SectionName );
			if( secIdx >= 0 ) {
				// A missing section leaves val empty, but a missing key in a found section makes
				// TryGetValue set val to null, so callers can get either.
				_ItemNameList[secIdx].TryGetValue( KeyName, out val );
			}

			// Strips one pair of enclosing quotes, so "\"abc\"" gives abc; a lone quote character
			// stays because its length is not above 1.
			if( ( val != null )&&( val.Length > 1 ) ) {
				if( ( val[0] == '"' )&&( val[val.Length - 1] == '"' ) ) {
					val = val.Remove( 0, 1 );
					val = val.Remove( val.Length - 1 );
				}
			}
			return val;
		}
		public bool SetProfileItem( string SectionName, string KeyName, string Value )
		{
			if( _IniFileName.Length == 0 ) {
				return false; }

			// With no cache loaded only the file is written, and the next read loads the file
			// fresh.
			if( _FileLoaded ) {
				int secIdx = GetSectionIdx( SectionName );
				if( secIdx >= 0 ) {
					string currVal = "";
					if( !_ItemNameList[secIdx].TryGetValue( KeyName, out currVal ) ) {
						_ItemNameList[secIdx].Add( KeyName, Value ); }
					else if( currVal != Value ) {
						_ItemNameList[secIdx][KeyName] = Value; }
					else {
						return true; }	/* Already set. Skip write operation */
				} else {
					_SectionNames.Add( SectionName );
					secIdx = _SectionNames.Count - 1;
					_ItemNameList.Add( new Dictionary<string, string>( 20, StringComparer.CurrentCultureIgnoreCase ) );
					_ItemNameList[secIdx].Add( KeyName, Value );
				}
			}

			return WritePrivateProfileString( SectionName, KeyName, Value, _IniFileName );
		}
		public bool DeleteProfileItem( string SectionName, string KeyName )
		{
			if( _IniFileName.Length == 0 ) {
				return false; }

			if( _FileLoaded ) {
				int secIdx = GetSectionIdx( SectionName );
				if( secIdx >= 0 ) {
					if( _ItemNameList[secIdx].ContainsKey( KeyName ) ) {
						_ItemNameList[secIdx].Remove( KeyName ); }
					else {
						return true; }	/* It doesn't exist */
				} else {
					return true; }	/* It doesn't exist */
			}

			return WritePrivateProfileString( SectionName, KeyName, null, _IniFileName );
		}

		public void Clear()
		{
			_FileLoaded = false;
			_SectionNames.Clear();
			foreach( Dictionary<string, string> dic in _ItemNameList ) {
				dic.Clear(); }
			_ItemNameList.Clear();
			_IniFileName = "";
		}

		private bool LoadIniFile()
		{
			int secIdx = -1;	/* Index of currently selected section */

			if( _IniFileName.Length == 0 ) {
				return false; }

			try {
				TextReader inifile = new StreamReader( _IniFileName, Encoding.Default );
				while( inifile.Peek() >= 0 ) {
					string line = inifile.ReadLine();
					line = line.TrimEnd(); /* Remove trailing space */
					int length = line.Length;
					// Blank lines and one-character lines are skipped.
					if( length > 1 ) {
						/* Section name line */
						if( ( length > 2 )&&( line[0] == '[' )&&( line[length - 1] == ']' ) ) {
							// secIdx advances only when the current section already holds items,
							// so a header with no items is replaced by the next one: "[A]", "[B]",
							// "x=1" leaves only section B holding x.
							if( secIdx < 0 ) {
								secIdx++;	/* It is just after the beginning of the file */
							} else if( _ItemNameList[secIdx].Count > 0 ) {
								secIdx++;	/* New section is created */
							}
							line = line.Remove( 0, 1 );
							// After the first Remove the string is one shorter, so length - 2
							// indexes the closing bracket: "[abc]" becomes "abc]" and then "abc".
							line = line.Remove( length - 2, 1 );
							if( _SectionNames.Count == secIdx ) {
								_SectionNames.Add( line ); }
							else {
								_SectionNames[secIdx] = line; }
							if( _ItemNameList.Count == secIdx ) {
								_ItemNameList.Add( new Dictionary<string, string>( 20, StringComparer.CurrentCultureIgnoreCase ) ); }
							continue;
						}
						/* Item(key and value) line */
						else if( line[0] != ';' ) {
							if( secIdx < 0 ) {
								continue; }	/* Invalid line. No item is registered before the 1st section definision */
							// Splits at the first '=' and needs a nonempty key; neither part is
							// trimmed, so "k = v" stores key "k " and value " v".
							int eqIdx = line.IndexOf( '=' );
							if( eqIdx >= 1 ) {
								string key = line.Remove( eqIdx );
								string value = line.Remove( 0, eqIdx + 1 ); /* upto end */
								// A repeated key throws here, and the catch then empties the cache
								// and returns false.
								_ItemNameList[secIdx].Add( key, value );
							}
						}
						else {
							continue; }	/* Comment line */
					}
				}
				inifile.Close();
				_FileLoaded = true;
			}
			catch( Exception )	
			{
				_SectionNames.Clear();
				_ItemNameList.Clear();
				return false;
			}
			return true;
		}
		private int GetSectionIdx( string sectionName )
		{
			for( int secIdx = 0; secIdx < _SectionNames.Count; secIdx++ ) {
				// Section names compare ordinally and case-sensitively, unlike keys; when a header
				// repeats, the first match wins.
				if( _SectionNames[secIdx] == sectionName ) {
					return secIdx; }
			}
			return -1;
		}
	}
}
