' Handles key input for the ex_Box and ey_Box fields and the New toolbar button. Any key press in
' either box sets indexchange, which the New button checks before resetting the form and clearing
' it back to zero.
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Resources
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ex_Box_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ey_Box.KeyPress, ex_Box.KeyPress
        ' Only digits, minus, backspace and period get through; any other key is swallowed.
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.Handled = True
        If Asc(e.KeyChar) = 46 Then
            ' A second period is rejected, so "1.5" cannot become "1.5.".
            If sender.Text.IndexOf(e.KeyChar) <> -1 Then e.Handled = True
        End If
        If Asc(e.KeyChar) = 45 Then
            ' A box reading zero, such as "0", is cleared first, so the minus is then accepted as
            ' "-"; on "5" it is rejected.
            If Val(sender.Text) = 0 Then sender.Text = "" : sender.Select(0, 0)
            If sender.Text.IndexOf(e.KeyChar) <> -1 Or sender.Text.length <> 0 Then e.Handled = True
        End If
        ' Set even when the key was rejected, so any key press counts as a change.
        indexchange = 1
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        If indexchange > 0 Then
            Form5Copy.ShowDialog()
        End If

        AnchorNo_Box.Text = "0"
        ' Runs the validation handler directly so the reset value of 0 takes effect.
        AnchorNo_Box_Validating(sender, e)
        initial_image()

        FrontPanel.Controls.SetChildIndex(Arrange_Picture, 0)
        FrontPanel.Controls(0).Show()

        ' The panel on top is hidden first, so only ArrangementPanel stays visible.
        LeftPanel.Controls(0).Hide()
        LeftPanel.Controls.SetChildIndex(ArrangementPanel, 0)
        LeftPanel.Controls(0).Show()
        ' The new project has no file yet and no unsaved change.
        filepath = ""
        indexchange = 0
    End Sub

End Class
