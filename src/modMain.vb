Imports System.Reflection
Imports System.Windows.Forms.TreeView

Module modMain
    ''' <summary>
    ''' Control exposes DoubleBuffered only as Protected, so it is set through reflection on the
    ''' panel's runtime type. When it is on, painting goes to an off-screen buffer first, which
    ''' reduces flicker.
    ''' </summary>
    Public Sub DoubleBufferedPanel(ByVal myPanel As Panel, ByVal setting As Boolean)
        Dim doubleBufferPropertyInfo As PropertyInfo = myPanel.GetType().GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        doubleBufferPropertyInfo.SetValue(myPanel, setting, Nothing)
    End Sub
    ''' <summary>
    ''' Uses the same reflection lookup as DoubleBufferedPanel, applied to a form.
    ''' </summary>
    Public Sub DoubleBufferedForm(ByVal myForm As Form, ByVal setting As Boolean)
        Dim doubleBufferPropertyInfo As PropertyInfo = myForm.GetType().GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        doubleBufferPropertyInfo.SetValue(myForm, setting, Nothing)
    End Sub
    ''' <summary>
    ''' Uses the same reflection lookup, applied to a rich text box.
    ''' </summary>
    Public Sub DoubleBufferedRichText(ByVal myRich As System.Windows.Forms.RichTextBox, ByVal setting As Boolean)
        Dim doubleBufferPropertyInfo As PropertyInfo = myRich.GetType().GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        doubleBufferPropertyInfo.SetValue(myRich, setting, Nothing)
    End Sub

End Module

''' <summary>
''' Ignores the inherited Text and paints NormalText, then SubScriptText in a smaller font just
''' after it and lowered by half the normal text's height.
''' </summary>
Public Class NewLabel
    Inherits Label
    Public brush As Brush = New SolidBrush(Color.FromArgb(64, 89, 114))

    Public NormalText As String
    Public SubScriptText As String

    Private NormalFont As New Font("Segoe UI", 10, FontStyle.Regular)
    Private SubscriptFont As New Font("Segoe UI", 8, FontStyle.Regular)

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The text is measured with the same GenericTypographic format used for drawing, so the
        ' measured width matches where the drawn text ends. The unbounded layout size keeps the
        ' text from wrapping. For example, 40.6 by 18.4 rounds to 41 by 18.
        Dim SizeOfNormalText As Size = Drawing.Size.Round(e.Graphics.MeasureString(NormalText, NormalFont, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic))

        e.Graphics.DrawString(NormalText, NormalFont, brush, 0, 0, StringFormat.GenericTypographic)
        ' Integer division sets the vertical offset, so with an 18-pixel height the subscript
        ' starts at (41, 9).
        e.Graphics.DrawString(SubScriptText, SubscriptFont, brush, SizeOfNormalText.Width, SizeOfNormalText.Height \ 2, StringFormat.GenericTypographic)
    End Sub
End Class
