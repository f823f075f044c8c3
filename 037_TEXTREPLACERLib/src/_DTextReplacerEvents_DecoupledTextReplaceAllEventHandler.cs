/*
 * Handler type for the parameterless DecoupledTextReplaceAll event, kept out of COM.
 */
using System.Runtime.InteropServices;

namespace TEXTREPLACERLib;

[ComVisible(false)]
public delegate void _DTextReplacerEvents_DecoupledTextReplaceAllEventHandler();
