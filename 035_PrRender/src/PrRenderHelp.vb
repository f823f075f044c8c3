' Help dialog that fills a text box with a fixed explanation of the in-memory print rendering
' options when it loads, and closes when its button is clicked.
Option Strict Off
Option Explicit On
Friend Class PrRenderHelp
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Closing reads and saves no settings, so dismissing the dialog has no side effects beyond
    ''' closing the form.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    Private Sub PrRenderHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim NL As String
        Dim Message As String

        ' vbCrLf pairs mark the paragraph breaks, so the help text shows as three separate
        ' paragraphs.
        NL = vbCrLf
        ' The message is built by repeated concatenation, and each piece ends with a space so
        ' words don't run together where pieces join.
        Message = "Normally, images are printed by sending them, along with annotations, "
        Message = Message & "directly to the printer. Some printer drivers do not produce good results "
        Message = Message & "from this, however. This program changes the behavior of Welnemex applications "
        Message = Message & "so that images and annotations are assembled in memory before sending them "
        Message = Message & "to the printer. This can be slower, but can produce better print-outs." & NL & NL
        ' The second paragraph explains how to turn memory rendering on for each printer and when
        ' to pick the annotations-only option.
        Message = Message & "To change the behavior, select a printer from the list and check the "
        Message = Message & "box to its left. If the bad print-outs occur only when annotations are on "
        Message = Message & "the page, check 'Use memory only if the page has annotations.' If "
        Message = Message & "you get bad print-outs even when there are no annotations, leave that "
        Message = Message & "option unchecked." & NL & NL
        ' The third paragraph covers the four Color Depth choices: Color, Gray scale, Black &
        ' White and Image Depth.
        Message = Message & "The 'Color Depth' option lets you trade off speed for quality. Printing "
        Message = Message & "color or gray images to a black and white printer requires a conversion. "
        Message = Message & "The 'Color Depth' selects whether that conversion is done in memory or "
        Message = Message & "by the printer. Selecting 'Color' is slowest, and sends a full color image "
        Message = Message & "to the printer for it to convert (or print as-is, if it's a color printer). "
        Message = Message & "'Gray scale' converts the image and annotations to gray in memory and sends that to the "
        Message = Message & "printer. 'Black & White' converts the image and annotations to B&W in "
        Message = Message & "memory and sends it to the printer. 'Image Depth' converts the annotations "
        Message = Message & "(which may be in color) to whatever the image was scanned as (color or B&W) "
        Message = Message & "and sends it to the printer. You will need to experiment to find the best "
        Message = Message & "option for you, but if the printer does not print color, the 'Color' setting "
        Message = Message & "is unlikely to be useful."
        ' The text is assigned once, after it is fully built, and replaces whatever the control
        ' held before.
        Text1.Text = Message
    End Sub
End Class
