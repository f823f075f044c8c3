Option Strict Off
Option Explicit On
Friend Class FrameForm
	Inherits System.Windows.Forms.Form
	' Margins in inches, set by the caller before ShowDialog and read back after it.
	Public LM As Double
	Public TM As Double
	Public RM As Double
	Public BM As Double
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Hide()
	End Sub
	
	Private Sub FrameForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LeftText.Text = CStr(LM)
		TopText.Text = CStr(TM)
		RightText.Text = CStr(RM)
		BottomText.Text = CStr(BM)
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		' Cancel keeps the margins the caller gave; OK takes the boxes (Val gives 0 for text that
		' is not a number).
		LM = Val(LeftText.Text)
		TM = Val(TopText.Text)
		RM = Val(RightText.Text)
		BM = Val(BottomText.Text)
		Me.Hide()
	End Sub
End Class
