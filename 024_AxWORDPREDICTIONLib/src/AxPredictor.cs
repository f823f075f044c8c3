/*
 * Wraps an ActiveX word-prediction control as a Windows Forms control so managed code can host it
 * and call it. The base AxHost creates the COM object from a class id, then calls
 * AttachInterfaces, which stores the control's IPredictor interface in ocx. Every public method
 * first checks that ocx is set and throws InvalidActiveXStateException if not, then forwards its
 * arguments unchanged to the matching IPredictor method and hands back its result. The wrapper
 * keeps no state of its own besides ocx, so word counts, lists and enumeration positions all live
 * inside the control.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Design;


namespace AxWORDPREDICTIONLib
{
	/// <summary>
	/// The class id in ClsidAttribute must match the string passed to the base constructor, since
	/// both name the same COM class; DesignTimeVisible(true) lets the control show in the forms
	/// designer.
	/// </summary>
	[ClsidAttribute("{7b244902-ae71-11d4-8735-000086403433}"), DesignTimeVisible(true)]
	public class AxPredictor : AxHost
	{
		/// <summary>
		/// Set only by AttachInterfaces; it stays null until the control has been created, or if
		/// the cast there fails, and every method below checks it first.
		/// </summary>
		private WORDPREDICTIONLib.IPredictor ocx;
		
		/// <summary>
		/// Passes the COM class id to AxHost, which creates the ActiveX object from it; no
		/// interface is attached yet at this point.
		/// </summary>
		public AxPredictor() : 
				base("7b244902-ae71-11d4-8735-000086403433")
		{
		}
		
		/// <summary>
		/// The null check is the same in every method: calling before the control is created throws
		/// InvalidActiveXStateException named after this method, not a NullReferenceException.
		/// </summary>
		public virtual void IncrementSingleWord(string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("IncrementSingleWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.IncrementSingleWord(sWord);
		}
		
		public virtual void IncrementWordPair(string sWordOne, string sWordTwo)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("IncrementWordPair", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.IncrementWordPair(sWordOne, sWordTwo);
		}
		
		/// <summary>
		/// Passes sWord to the control and returns its string unchanged; a null returned by the
		/// control reaches the caller as null.
		/// </summary>
		public virtual string FirstSingleWord(string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("FirstSingleWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Presetting the local to default(string) has no effect, because the assignment on the
			// next line always overwrites it.
			string FirstSingleWord_retval = default(string);
			FirstSingleWord_retval = ocx.FirstSingleWord(sWord);
			return FirstSingleWord_retval;
		}
		
		/// <summary>
		/// Takes no arguments, so what it returns depends only on state the control keeps between
		/// calls; this wrapper stores no position of its own.
		/// </summary>
		public virtual string NextSingleWord()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("NextSingleWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string NextSingleWord_retval = default(string);
			NextSingleWord_retval = ocx.NextSingleWord();
			return NextSingleWord_retval;
		}
		
		public virtual string FirstWordPair(string sWordOne, string sWordTwo)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("FirstWordPair", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string FirstWordPair_retval = default(string);
			FirstWordPair_retval = ocx.FirstWordPair(sWordOne, sWordTwo);
			return FirstWordPair_retval;
		}
		
		/// <summary>
		/// Like NextSingleWord, it has no input and reads position state held inside the control.
		/// </summary>
		public virtual string NextWordPair()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("NextWordPair", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string NextWordPair_retval = default(string);
			NextWordPair_retval = ocx.NextWordPair();
			return NextWordPair_retval;
		}
		
		/// <summary>
		/// Returns the control's integer result as is; the wrapper does not check it or turn it
		/// into an exception, so callers must look at it themselves.
		/// </summary>
		public virtual int LoadFromFile(string sFileName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("LoadFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int LoadFromFile_retval = default(int);
			LoadFromFile_retval = ocx.LoadFromFile(sFileName);
			return LoadFromFile_retval;
		}
		
		/// <summary>
		/// sFileName goes straight to the control; checking the path and reporting errors are left
		/// to the control and to the returned integer.
		/// </summary>
		public virtual int SaveToFile(string sFileName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SaveToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int SaveToFile_retval = default(int);
			SaveToFile_retval = ocx.SaveToFile(sFileName);
			return SaveToFile_retval;
		}
		
		/// <summary>
		/// Returns nothing, so the caller gets no sign of whether the control did anything.
		/// </summary>
		public virtual void UnloadFromMemory()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("UnloadFromMemory", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.UnloadFromMemory();
		}
		
		public virtual void ClearSingleWords()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("ClearSingleWords", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ClearSingleWords();
		}
		
		public virtual void ClearWordPairs()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("ClearWordPairs", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ClearWordPairs();
		}
		
		public virtual void DeleteSingleWord(string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("DeleteSingleWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.DeleteSingleWord(sWord);
		}
		
		public virtual void DeleteWordPair(string sWordOne, string sWordTwo)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("DeleteWordPair", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.DeleteWordPair(sWordOne, sWordTwo);
		}
		
		/// <summary>
		/// nCount is forwarded without range checks, so zero or negative values reach the control
		/// as given.
		/// </summary>
		public virtual void SetSingleWordCount(string sWord, int nCount)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetSingleWordCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetSingleWordCount(sWord, nCount);
		}
		
		public virtual void SetWordPairCount(string sWordOne, string sWordTwo, int nCount)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetWordPairCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetWordPairCount(sWordOne, sWordTwo, nCount);
		}
		
		/// <summary>
		/// The returned count comes directly from the control; with a word it does not hold, the
		/// result is whatever the control returns.
		/// </summary>
		public virtual int GetSingleWordCount(string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetSingleWordCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int GetSingleWordCount_retval = default(int);
			GetSingleWordCount_retval = ocx.GetSingleWordCount(sWord);
			return GetSingleWordCount_retval;
		}
		
		public virtual int GetWordPairCount(string sWordOne, string sWordTwo)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetWordPairCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int GetWordPairCount_retval = default(int);
			GetWordPairCount_retval = ocx.GetWordPairCount(sWordOne, sWordTwo);
			return GetWordPairCount_retval;
		}
		
		public virtual int LoadPhoneticMap(string sFileName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("LoadPhoneticMap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int LoadPhoneticMap_retval = default(int);
			LoadPhoneticMap_retval = ocx.LoadPhoneticMap(sFileName);
			return LoadPhoneticMap_retval;
		}
		
		public virtual void ClearSubjectWords()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("ClearSubjectWords", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ClearSubjectWords();
		}
		
		/// <summary>
		/// addToPrediction is a plain int rather than a bool and is passed on without being checked
		/// or converted.
		/// </summary>
		public virtual int LoadWordList(string sListName, string sFileName, int addToPrediction)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("LoadWordList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int LoadWordList_retval = default(int);
			LoadWordList_retval = ocx.LoadWordList(sListName, sFileName, addToPrediction);
			return LoadWordList_retval;
		}
		
		/// <summary>
		/// helpStr is passed by reference, so the control can write a string into the caller's
		/// variable; the caller should read both it and the integer return value.
		/// </summary>
		public virtual int GetWordHelpString(string sListName, string word, ref string helpStr)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetWordHelpString", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int GetWordHelpString_retval = default(int);
			GetWordHelpString_retval = ocx.GetWordHelpString(sListName, word, ref helpStr);
			return GetWordHelpString_retval;
		}
		
		/// <summary>
		/// Returns an int, not a bool; the wrapper does not map it to true or false.
		/// </summary>
		public virtual int wordIsInHelpList(string sListName, string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("wordIsInHelpList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int wordIsInHelpList_retval = default(int);
			wordIsInHelpList_retval = ocx.wordIsInHelpList(sListName, sWord);
			return wordIsInHelpList_retval;
		}
		
		public virtual string getFirstHelpWord(string sListName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getFirstHelpWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getFirstHelpWord_retval = default(string);
			getFirstHelpWord_retval = ocx.getFirstHelpWord(sListName);
			return getFirstHelpWord_retval;
		}
		
		/// <summary>
		/// Takes no list name, so the list it continues from is whatever state the control kept
		/// from an earlier call.
		/// </summary>
		public virtual string getNextHelpWord()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getNextHelpWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getNextHelpWord_retval = default(string);
			getNextHelpWord_retval = ocx.getNextHelpWord();
			return getNextHelpWord_retval;
		}
		
		public virtual void deleteWordHelpLists()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("deleteWordHelpLists", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.deleteWordHelpLists();
		}
		
		public virtual void UnloadPhoneticMap()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("UnloadPhoneticMap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.UnloadPhoneticMap();
		}
		
		/// <summary>
		/// Both the list name and the word pass through unchanged; the string comes straight back
		/// from the control.
		/// </summary>
		public virtual string getFirstRelatedWord(string sListName, string word)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getFirstRelatedWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getFirstRelatedWord_retval = default(string);
			getFirstRelatedWord_retval = ocx.getFirstRelatedWord(sListName, word);
			return getFirstRelatedWord_retval;
		}
		
		/// <summary>
		/// Like the other argument-less methods, it depends on state inside the control rather than
		/// on anything in this class.
		/// </summary>
		public virtual string getNextRelatedWord()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getNextRelatedWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getNextRelatedWord_retval = default(string);
			getNextRelatedWord_retval = ocx.getNextRelatedWord();
			return getNextRelatedWord_retval;
		}
		
		public virtual void unloadWordList(string sListName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("unloadWordList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.unloadWordList(sListName);
		}
		
		public virtual int wordListLoaded(string sListName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("wordListLoaded", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int wordListLoaded_retval = default(int);
			wordListLoaded_retval = ocx.wordListLoaded(sListName);
			return wordListLoaded_retval;
		}
		
		/// <summary>
		/// Passes five values unchanged, including sRelatedWords as one string; the wrapper does
		/// not split or parse it.
		/// </summary>
		public virtual int addEntryToList(string sListName, string sWord, string sHelpStr, string sRelatedWords, int addToPrediction)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("addEntryToList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int addEntryToList_retval = default(int);
			addEntryToList_retval = ocx.addEntryToList(sListName, sWord, sHelpStr, sRelatedWords, addToPrediction);
			return addEntryToList_retval;
		}
		
		public virtual void deleteEntryFromList(string sListName, string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("deleteEntryFromList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.deleteEntryFromList(sListName, sWord);
		}
		
		public virtual int saveWordList(string sListName, string sFileName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("saveWordList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int saveWordList_retval = default(int);
			saveWordList_retval = ocx.saveWordList(sListName, sFileName);
			return saveWordList_retval;
		}
		
		/// <summary>
		/// The integer result is the control's own and is returned unchanged.
		/// </summary>
		public virtual int newEmptyList(string sListName)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("newEmptyList", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int newEmptyList_retval = default(int);
			newEmptyList_retval = ocx.newEmptyList(sListName);
			return newEmptyList_retval;
		}
		
		/// <summary>
		/// Takes no list or word, so its result comes only from the control's own data and position
		/// state.
		/// </summary>
		public virtual string getFirstSingleWordAll()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getFirstSingleWordAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getFirstSingleWordAll_retval = default(string);
			getFirstSingleWordAll_retval = ocx.getFirstSingleWordAll();
			return getFirstSingleWordAll_retval;
		}
		
		public virtual string getNextSingleWordAll()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getNextSingleWordAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getNextSingleWordAll_retval = default(string);
			getNextSingleWordAll_retval = ocx.getNextSingleWordAll();
			return getNextSingleWordAll_retval;
		}
		
		public virtual string getFirstWordPairAll()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getFirstWordPairAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getFirstWordPairAll_retval = default(string);
			getFirstWordPairAll_retval = ocx.getFirstWordPairAll();
			return getFirstWordPairAll_retval;
		}
		
		public virtual string getNextWordPairAll()
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("getNextWordPairAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string getNextWordPairAll_retval = default(string);
			getNextWordPairAll_retval = ocx.getNextWordPairAll();
			return getNextWordPairAll_retval;
		}
		
		/// <summary>
		/// Forwards sWord and returns the control's integer as is.
		/// </summary>
		public virtual int purgeWord(string sWord)
		{
			if ((ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("purgeWord", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int purgeWord_retval = default(int);
			purgeWord_retval = ocx.purgeWord(sWord);
			return purgeWord_retval;
		}
		
		/// <summary>
		/// AxHost calls this once the ActiveX object exists; GetOcx returns the underlying object
		/// and the cast asks it for the IPredictor interface.
		/// </summary>
		protected override void AttachInterfaces()
		{
			// Any exception from GetOcx or the cast is caught and dropped, so creation goes on and
			// ocx stays null; later calls then throw InvalidActiveXStateException, not the error
			// raised here.
			try
			{
				this.ocx = ((WORDPREDICTIONLib.IPredictor)(this.GetOcx()));
			}
			catch (Exception)
			{
			}
		}
	}
	
	
	
}
