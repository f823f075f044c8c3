// Stands in for the interop declarations of the word prediction control's type library (WORDPREDICTIONLib), which no part holds.
// Only what the wrapper 024_AxWORDPREDICTIONLib forwards is declared. The type library's IIDs and its method
// DispIds are not in the files: the IID below and the method DispIds (numbered in the wrapper's
// order, around the property DispIds the wrapper gives) are this stand-in's own; the interface is
// dispatch-only, so member order does not matter.
namespace WORDPREDICTIONLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("AB31656A-CA29-4F46-A275-BE4B4FB3647B"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IPredictor
    {

        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void IncrementSingleWord([MarshalAs(UnmanagedType.BStr)] string sWord);

        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void IncrementWordPair([MarshalAs(UnmanagedType.BStr)] string sWordOne, [MarshalAs(UnmanagedType.BStr)] string sWordTwo);

        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FirstSingleWord([MarshalAs(UnmanagedType.BStr)] string sWord);

        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string NextSingleWord();

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FirstWordPair([MarshalAs(UnmanagedType.BStr)] string sWordOne, [MarshalAs(UnmanagedType.BStr)] string sWordTwo);

        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string NextWordPair();

        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int LoadFromFile([MarshalAs(UnmanagedType.BStr)] string sFileName);

        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int SaveToFile([MarshalAs(UnmanagedType.BStr)] string sFileName);

        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UnloadFromMemory();

        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ClearSingleWords();

        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ClearWordPairs();

        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DeleteSingleWord([MarshalAs(UnmanagedType.BStr)] string sWord);

        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DeleteWordPair([MarshalAs(UnmanagedType.BStr)] string sWordOne, [MarshalAs(UnmanagedType.BStr)] string sWordTwo);

        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetSingleWordCount([MarshalAs(UnmanagedType.BStr)] string sWord, int nCount);

        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetWordPairCount([MarshalAs(UnmanagedType.BStr)] string sWordOne, [MarshalAs(UnmanagedType.BStr)] string sWordTwo, int nCount);

        [DispId(16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetSingleWordCount([MarshalAs(UnmanagedType.BStr)] string sWord);

        [DispId(17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetWordPairCount([MarshalAs(UnmanagedType.BStr)] string sWordOne, [MarshalAs(UnmanagedType.BStr)] string sWordTwo);

        [DispId(18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int LoadPhoneticMap([MarshalAs(UnmanagedType.BStr)] string sFileName);

        [DispId(19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ClearSubjectWords();

        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int LoadWordList([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string sFileName, int addToPrediction);

        [DispId(21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetWordHelpString([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string word, [MarshalAs(UnmanagedType.BStr)] ref string helpStr);

        [DispId(22), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int wordIsInHelpList([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string sWord);

        [DispId(23), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getFirstHelpWord([MarshalAs(UnmanagedType.BStr)] string sListName);

        [DispId(24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getNextHelpWord();

        [DispId(25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void deleteWordHelpLists();

        [DispId(26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UnloadPhoneticMap();

        [DispId(27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getFirstRelatedWord([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string word);

        [DispId(28), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getNextRelatedWord();

        [DispId(29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void unloadWordList([MarshalAs(UnmanagedType.BStr)] string sListName);

        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int wordListLoaded([MarshalAs(UnmanagedType.BStr)] string sListName);

        [DispId(31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int addEntryToList([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string sWord, [MarshalAs(UnmanagedType.BStr)] string sHelpStr, [MarshalAs(UnmanagedType.BStr)] string sRelatedWords, int addToPrediction);

        [DispId(32), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void deleteEntryFromList([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string sWord);

        [DispId(33), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int saveWordList([MarshalAs(UnmanagedType.BStr)] string sListName, [MarshalAs(UnmanagedType.BStr)] string sFileName);

        [DispId(34), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int newEmptyList([MarshalAs(UnmanagedType.BStr)] string sListName);

        [DispId(35), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getFirstSingleWordAll();

        [DispId(36), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getNextSingleWordAll();

        [DispId(37), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getFirstWordPairAll();

        [DispId(38), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getNextWordPairAll();

        [DispId(39), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int purgeWord([MarshalAs(UnmanagedType.BStr)] string sWord);
    }
}
