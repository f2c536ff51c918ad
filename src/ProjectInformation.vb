''' <summary>
''' Each edit in any of the five text boxes copies that box's text into a matching variable declared
''' outside this class and sets indexchange to 1, so other code reading those variables sees text as
''' it is typed. The OK button only closes the form, since every value is already stored on each
''' change.
''' </summary>
Public Class ProjectInformation
    Private Sub Prepared_Box_TextChanged(sender As Object, e As EventArgs) Handles Prepared_Box.TextChanged
        prep9 = Prepared_Box.Text
        indexchange = 1
    End Sub

    Private Sub ProjectTitle_Box_TextChanged(sender As Object, e As EventArgs) Handles ProjectTitle_Box.TextChanged
        pro9 = ProjectTitle_Box.Text
        indexchange = 1
    End Sub

    Private Sub Phone_Box_TextChanged(sender As Object, e As EventArgs) Handles Phone_Box.TextChanged
        phn9 = Phone_Box.Text
        indexchange = 1
    End Sub

    Private Sub Company_Box_TextChanged(sender As Object, e As EventArgs) Handles Company_Box.TextChanged
        comp9 = Company_Box.Text
        indexchange = 1
    End Sub

    Private Sub Email_Box_TextChanged(sender As Object, e As EventArgs) Handles Email_Box.TextChanged
        email9 = Email_Box.Text
        indexchange = 1
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Close()
    End Sub
End Class
