Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmBusiness
	Inherits JalreRia.frmCalculatorBase
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		' IsInitializing stays True for the whole of InitializeComponent and is cleared only once
		' it returns, so code that checks the flag can tell designer setup apart from changes made
		' later.
		IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		IsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False on the finalizer path, where other managed objects may already be
		' gone, so components is released only on an explicit Dispose.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed on every path, even when components was never created.
		MyBase.Dispose(Disposing)
	End Sub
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
	Public WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem
#End Region
	''' <summary>
	''' These lists are created empty after MyBase.New and before InitializeComponent, and nothing
	''' here adds the buttons to them.
	''' </summary>
	Dim cmdDigitList As New System.Collections.Generic.List(Of System.Windows.Forms.Button)
	Dim cmdBiOpList As New System.Collections.Generic.List(Of System.Windows.Forms.Button)
	Dim cmdMemoryList As New System.Collections.Generic.List(Of System.Windows.Forms.Button)
	Dim cmdUOpList As New System.Collections.Generic.List(Of System.Windows.Forms.Button)
	Dim cmdFinancialList As New System.Collections.Generic.List(Of System.Windows.Forms.Button)
	Dim strOldValue As String
	Dim strNewValue As String
	Dim oldValue As Double 'Old number entered
	Dim newValue As Double 'New number entered
	Dim boolDecimal As Boolean 'If we pressed the decimal button
	Dim strMemory As String
	Dim strLastOp As String 'Store operation button pressed
	Dim strLastOpType As String 'The last operation type
	Dim strLast2OpType As String 'The type two operations ago
	Dim strNowOp As String
	Dim intHelpMsg As Short
	Dim intMsg As Short
	Dim boolSilentEqual As Boolean
	Dim boolFirstTime As Boolean
	Private Const ACCURACY As Double = 0.00001 'TO determind the Accurancy of calculation
	''' <summary>
	''' Declared As Short, so any new limit must stay within 32767.
	''' </summary>
	Private Const MAX_ITERATIONS As Short = 200 'Riteration times
	'FINANCIAL CODE
	'TVM Funciton Values:
	Dim K As Short
	Dim numPeriods As Double
	Dim iRate As Double
	Dim pvalue As Double
	Dim pmtperperiod As Double
	Dim fvalue As Double
	Dim pmtType As Short
	'Odd First Period Function
	Dim INTBase As Short
	Dim CashFlow0 As Double
	''' <summary>
	''' No bounds are given, so the array is Nothing until it is ReDim'd, and indexing it before
	''' then throws.
	''' </summary>
	Dim CashFlowj() As Double
	Dim numCashFlow As Short
	Dim numConsequtive As Short
	Dim J As Double
	'Amortization Function:
	Dim totalpPayment As Double
	Dim totaliPayment As Double
	Dim boolOddEx As Double
	'Bond Functions:
	Dim begindate As Date
	Dim enddate As Date
	''' <summary>
	''' In VB.NET the As clause applies to every name in the list, so both variables are Double.
	''' </summary>
	Dim CoupDaysBS, CoupDaysNC As Double
	Dim numCoupons As Short
	''' <summary>
	''' price and ai are both Double for the same reason.
	''' </summary>
	Dim price, ai As Double
End Class
