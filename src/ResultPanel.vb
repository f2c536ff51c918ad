''' <summary>
''' Switches the form, its three panels and the rich text box to double buffering on load, then
''' paints a bold column header onto the top panel and turns on scrolling for the main panel
''' whenever they repaint.
''' </summary>
Public Class ResultPanel
    Private Sub ResultPanel_Load(sender As Object, e As EventArgs) Handles Me.Load
        DoubleBufferedPanel(QresultTop_Panel, True)
        DoubleBufferedPanel(QresultMain_Panel, True)
        DoubleBufferedPanel(QresultBot_Panel, True)
        DoubleBufferedForm(Me, True)
        DoubleBufferedRichText(RTF1, True)
    End Sub
    Private Sub QresultTop_Panel_Paint(sender As Object, e As PaintEventArgs) Handles QresultTop_Panel.Paint
        QresultTop_Panel.Visible = True

        Dim fo As New Font("Segoe UI", 9, FontStyle.Bold)
        Dim strt As String

        ' Columns line up only through these runs of spaces, so changing the font, its size or any
        ' label's length shifts every later column.
        strt = Space(7) & "Manufacturer" & Space(17) & "Family" & Space(20) & "D, in" & Space(13) & "Hef, in" & Space(10) & "T Ratio" & Space(10) & "Vx Ratio" & Space(8) & "Vy Ratio" & Space(7) & "Interaction" & Space(13) & "Report"
        e.Graphics.DrawString(strt, fo, Brushes.Black, New Point(0, 4))
        ' A new font is built on every paint, so each one is disposed here.
        fo.Dispose()

    End Sub

    Private Sub QresultMain_Panel_Paint(sender As Object, e As PaintEventArgs) Handles QresultMain_Panel.Paint
        QresultMain_Panel.AutoScroll = True
        QresultMain_Panel.VerticalScroll.Visible = True
    End Sub
End Class
