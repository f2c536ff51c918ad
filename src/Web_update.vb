Module Web_update
    ''' <summary>
    ''' Asks the licence server for the newest version and shows Form1.LinkLabel1 when it is newer.
    ''' With CheckUpdate = 1 (asked by the user) it also says when there is nothing newer or no answer.
    ''' </summary>
    Public Sub VersionCheck()
        Dim latest As Version = Nothing
        Try
            Version.TryParse(New Net.WebClient().DownloadString(URL & "version.php").Trim(), latest)
        Catch ex As Net.WebException
            latest = Nothing
        End Try
        If latest Is Nothing Then
            If CheckUpdate = 1 Then MessageBox.Show("The update server could not be asked. Please try again later.", "Check for Update")
        ElseIf latest > My.Application.Info.Version Then
            Form1.LinkLabel1.Visible = True
            If CheckUpdate = 1 Then MessageBox.Show("Version " & latest.ToString() & " is available: use the link in the title bar.", "Check for Update")
        ElseIf CheckUpdate = 1 Then
            MessageBox.Show("You have the newest version.", "Check for Update")
        End If
    End Sub
End Module
