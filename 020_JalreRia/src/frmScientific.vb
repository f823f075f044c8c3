Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmScientific
    Inherits frmCalculatorBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnSci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnSta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnStd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnBsn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnHotKey As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnInv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Field initialisers run right after MyBase.New, so these lists exist, empty, before
    ''' InitializeComponent and are never Nothing.
    ''' </summary>
    Dim cmdDigitList As New List(Of Button)

    Dim cmdBiOpList As New List(Of Button)

    Dim cmdMemoryList As New List(Of Button)

    Dim cmdUOpList As New List(Of Button)
    Dim strOldValue As String
    Dim strNewValue As String
    ''' <summary>
    ''' Numeric fields start at 0, strings at Nothing and flags at False until set.
    ''' </summary>
    Dim oldValue As Double 'old value
    Dim newValue As Double 'current value for display box
    Dim boolDecimal As Boolean 'flag to tell  if deciaml is pressed or not
    Dim strMemory As String 'memory
    Dim strLastOp As String 'recently pressed op buttons
    Dim strLastOpType As String 'type of recently pressed op buttons..unary or binary
    Dim strNowOp As String 'current operator
    Dim boolSciNotation As Boolean 'flag to tell if sicnptaion
    Dim boolParen As Boolean 'is left paen is pressed
    ''' <summary>
    ''' Declared without a size, so this stays Nothing until it is ReDim'd; check before indexing.
    ''' </summary>
    Dim strLeft() As String 'storing nested left parens
    ''' <summary>
    ''' Also Nothing until ReDim'd.
    ''' </summary>
    Dim strOp() As String 'nested binary ops
    ''' <summary>
    ''' Short holds at most 32767, so the paren count cannot exceed that.
    ''' </summary>
    Dim intNumParen As Short 'num of left parens preceeding
    Dim intOldBase As Short 'old numbver base
    Dim intNewBase As Short 'new number base
    Dim boolExp As Boolean
    Dim strExp As String
    Dim strBase As String
    Dim strSign As String
    ''' <summary>
    ''' In VB.NET both names share the type Short.
    ''' </summary>
    Dim intHelpMsg, intMsg As Short
    Dim boolSilentEqual As Boolean 'flag to tell silent processing of "="
    Dim boolFirstTime As Boolean 'flag to tell if function is on for the first time

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base form must be fully built before this form's fields and controls are set up.
        MyBase.New()
        ' IsInitializing is True only while InitializeComponent runs; if InitializeComponent
        ' throws, the flag is left True.
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when called from the finalizer, where other managed objects must not
        ' be touched.
        If Disposing Then
            ' components can be Nothing when the form holds no component that needs a container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs whether Disposing is True or False, so the base form always
        ' releases its own resources.
        MyBase.Dispose(Disposing)
    End Sub
End Class
