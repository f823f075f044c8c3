/*
 * Handler type for DecoupledTextReplace, receiving its start and length, not exposed to COM.
 */
using System.Runtime.InteropServices;

namespace TEXTREPLACERLib;

[ComVisible(false)]
public delegate void _DTextReplacerEvents_DecoupledTextReplaceEventHandler(int nStart, int nLength);
