''' <summary>
''' Asked before New or Open replaces inputs that have unsaved changes.
''' </summary>
Public Class Form5Copy
    Private Sub Yes_Button_Click(sender As Object, e As EventArgs) Handles Yes_Button.Click
        Form1.SaveToolStripButton.PerformClick()
        Close()
    End Sub

    Private Sub No_Button_Click(sender As Object, e As EventArgs) Handles No_Button.Click
        Close()
    End Sub
End Class
