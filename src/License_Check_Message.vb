''' <summary>Modeless note shown while the licence is checked at start.</summary>
Public Class License_Check_Message
    Inherits Form
    Public Sub New()
        Text = My.Application.Info.ProductName
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 70)
        Controls.Add(New Label With {.Text = "Checking the license, please wait...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub
End Class
