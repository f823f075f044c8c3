Imports System.Windows.Forms
Imports System.Drawing
Imports LoudControls

Partial Friend Class frmBusiness
	Inherits JalreRia.frmCalculatorBase
	
	'**** Modification for Hebrew*****
	'Last operation: old value and new value are input as strings
	'     for AppendDecimal, replaceLastNum, processMiniCalc, RepeatOldValue
    'Flag for decimal exists for current number being edited

	'Operation entered by user in last press.
	'Type of last operation
	'unary,binary,equal,binaryrepeatlast,constant,onenumber..variables used in repeat and result
    'The type of the second-to-last operationtype
    'Current operation
	
	'FINANCIAL VARIABLES
	'Business
	'Time Value of Money
	'Financial Data
	'CashFlow
	'AmortizationDialog
	'Bonds and short term securities

    ''' <summary>
	'''    Switch between standard view and current view.
	''' </summary>
    Public Sub mnStd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnStd.Click
        ' Both flags are set before Close so they are already in place when the form closes and
        ' the view switch is handled.
        boolSwitchingView = True 'Requires Multiview object
        intCalcView = 2 'Set to Standard
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub txtDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Click
        Dim strDisplay As String = DisplaySpeech(txtDisplay.Text)
        ' The whole display text is selected so a copy takes the complete value.
        txtDisplay.SelectionStart = 0
        txtDisplay.SelectionLength = Len(txtDisplay.Text)
        ' The value "E" in strNewValue marks an error state, and the error message is spoken
        ' instead of the display.
        If strNewValue = "E" Then
            SpeakMessage(GetMsg(1202))   'error
        Else
            SpeakMessage(InsertAtWildCard(GetMsg(1201), strDisplay))
        End If
    End Sub

    Private Sub txtDisplay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Enter
        Dim strDisplay As String = DisplaySpeech(txtDisplay.Text)
        txtDisplay.SelectionStart = 0
        txtDisplay.SelectionLength = Len(txtDisplay.Text)
        If strNewValue = "E" Then
            QueueMessage(GetMsg(1202))   'error
        Else
            QueueMessage(InsertAtWildCard(GetMsg(1201), strDisplay))
        End If
    End Sub

    Private Sub txtDisplay_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            SpeakMessage(GetMsg(1200))   'txtDisplay
        ElseIf KeyCode = System.Windows.Forms.Keys.C And (Shift And 2) <> 0 Then
            SpeakMessage(GetMsg(50))   'Copy
        End If
    End Sub

	Private Sub txtDisplay_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		TxtBoxKeyUp(txtDisplay, KeyCode, Shift)
	End Sub
	
	
	'----------------------------------------------------------------------------
	'	Purpose : Clears the calculator for a new operation
	'	Inputs  : None
	'	Outputs : None
	'----------------------------------------------------------------------------
	'INITIALIZES ALL VARIABLES
	Private Sub Reset_Renamed()
		'initialize to global start conditions
        Me.strLastOp = ""
		Me.strNowOp = ""
		Me.strLastOpType = ""
		Me.strLast2OpType = ""
		' The operands restart at "0" while the display is left empty; the financial registers are
		' kept and are cleared only by ResetFinancial.
		Me.strOldValue = "0"
		Me.strNewValue = "0"
		Me.boolDecimal = False
        Me.txtDisplay.Text = ""
        Me.oldValue = 0
        Me.newValue = 0
        Me.boolOddEx = True
	End Sub
	
	'INITIALIZES FINANCIAL VARIABLES
    Private Sub ResetFinancial()
        Me.numPeriods = 0
        Me.iRate = 0
        Me.pvalue = 0
        Me.pmtperperiod = 0
        Me.fvalue = 0
        Me.numCashFlow = 0
        Me.numConsequtive = 0
        Me.CashFlow0 = 0
        Me.J = 0
        Me.CashFlowj = Nothing
        Me.totalpPayment = 0
        Me.totaliPayment = 0
        Me.boolOddEx = True
        ' Both dates restart at the current day, not at the Date default.
        Me.begindate = Today
        Me.enddate = Today
        Me.price = 0
        Me.ai = 0
    End Sub

    Private Sub lltINTBase_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lltINTBase.DrawItem
        ' Items are not drawn while the form is initializing.
        If IsInitializing Then Return
        e.DrawBackground()
        e.DrawFocusRectangle()
        ' Item text is drawn in white over the background drawn above.
        Dim myBrush As SolidBrush = New SolidBrush(Color.White)
        e.Graphics.DrawString(lltINTBase.Items(e.Index), e.Font, myBrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        ' Each redraw selects the top visible item, so scrolling the list also changes its
        ' selection.
        lltINTBase.SelectedIndex = lltINTBase.TopIndex
    End Sub

    Private Sub lltPMTMode_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lltPMTMode.DrawItem
        If IsInitializing Then Return
        e.DrawBackground()
        e.DrawFocusRectangle()
        Dim myBrush As SolidBrush = New SolidBrush(Color.White)
        e.Graphics.DrawString(lltPMTMode.Items(e.Index), e.Font, myBrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        lltPMTMode.SelectedIndex = lltPMTMode.TopIndex
    End Sub

    Private Sub lltOddPeriod_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lltOddPeriod.DrawItem
        If IsInitializing Then Return
        e.DrawBackground()
        e.DrawFocusRectangle()
        Dim myBrush As SolidBrush = New SolidBrush(Color.White)
        e.Graphics.DrawString(lltOddPeriod.Items(e.Index), e.Font, myBrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        lltOddPeriod.SelectedIndex = lltOddPeriod.TopIndex
    End Sub
End Class
