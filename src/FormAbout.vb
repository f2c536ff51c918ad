''' <summary>Program name and version, from the About button and menu.</summary>
Public Class FormAbout
    Inherits Form
    Public Sub New()
        Text = "About"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(340, 120)
        ' With DialogResult set to OK, clicking this button closes the modal dialog with no Click
        ' handler.
        Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
            .Text = My.Application.Info.ProductName & vbCrLf & "Version " & My.Application.Info.Version.ToString() & vbCrLf & My.Application.Info.Copyright})
        ' Added after the Fill label so it docks first and keeps the bottom strip, and the label
        ' fills what remains.
        Controls.Add(ok)
        AcceptButton = ok
    End Sub
End Class
