''' <summary>Modeless note shown while the online licence is released on close.</summary>
Public Class License_Deactivation_Message
    Inherits Form
    Public Sub New()
        Text = My.Application.Info.ProductName
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 70)
        Controls.Add(New Label With {.Text = "Releasing the license, please wait...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
