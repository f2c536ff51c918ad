''' <summary>The licence type, order id and state, from the License button.</summary>
Public Class License_Display
    Inherits Form
    ''' <summary>
    ''' It is a field rather than a local, so the Load handler can set its text after construction.
    ''' </summary>
    Private Info As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(12, 0, 0, 0)}
    Public Sub New()
        Text = "License"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(340, 130)
        Dim ok As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
        Controls.Add(Info)
        ' Added last so it docks first at the bottom, leaving the rest to the Fill label.
        Controls.Add(ok)
        AcceptButton = ok
    End Sub
    Private Sub License_Display_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Reads the licence globals at load time, so it shows whatever state they hold then.
        Info.Text = "License type:  " & Lic_Type & vbCrLf & "Order ID:  " & Order_ID & vbCrLf &
            "State:  " & If(run_ok, "licensed", "not licensed: the analysis is disabled")
    End Sub
End Class
