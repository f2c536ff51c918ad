''' <summary>
''' Licence state and the requests to the licence server at URL (the URL application setting).
''' Every request answers "i" when the server grants it; anything else is a refusal.
''' </summary>
Public Module LicenseModule
    Public Lic_Type As String, run_ok As Boolean, deactivation As String, QAgroup As String
    Public Email_ID As String = "", Order_ID As String = "", Sec_Code As String = ""
    Public Lic_Check_1 As String, direct_exit As Boolean
    Public URL As String = My.Settings.URL
    ' WMI is not there under Mono: the machine id of the system that runs the program.
    Public Hid As String = If(IO.File.Exists("/etc/machine-id"), IO.File.ReadAllText("/etc/machine-id").Trim(), Environment.MachineName)
    Private web As New Net.WebClient()

    ''' <summary>
    ''' Validates the licence file that order_info writes; without a valid licence order_info is shown
    ''' (activate, start a trial or exit). Leaves Lic_Type and run_ok saying whether the program is licensed.
    ''' </summary>
    Public Sub License_Check()
        Dim licfile As String
        If QAgroup = "QAPro" Then
            licfile = parentPath & "\License.txt"
        Else
            licfile = appPath & "\License.txt"
        End If
        run_ok = False
        If My.Computer.FileSystem.FileExists(licfile) Then
            For Each line As String In IO.File.ReadAllLines(licfile)
                Select Case Left(line, 4)
                    Case "TYPE" : Lic_Type = Trim(Mid(line, 40))
                    Case "ORID" : Order_ID = Trim(Mid(line, 40))
                    Case "SECD" : Sec_Code = Trim(Mid(line, 40))
                End Select
            Next
            run_ok = Ask("validate.php?orderid=" & Uri.EscapeDataString(Order_ID) & "&code=" & Uri.EscapeDataString(Sec_Code) & "&hid=" & Uri.EscapeDataString(Hid))
        End If
        If Not run_ok Then
            Lic_Type = "None"
            order_info.ShowDialog()
            If direct_exit Then Form1.Close()
            ' order_info sets Lic_Type to Online when the server activated the order; a trial sets run_ok itself.
            If Lic_Type = "Online" Then run_ok = True
        End If
    End Sub

    ''' <summary>Whether the licence server answers.</summary>
    Public Function InternetConnection() As Boolean
        Try
            web.DownloadString(URL & "date.php")
            Return True
        Catch ex As Net.WebException
            Return False
        End Try
    End Function

    ''' <summary>Asks the server for a 14-day trial for this machine and Email_ID.</summary>
    Public Sub Trial_check(ByVal hid As String, ByVal caller As String)
        If Ask("trial.php?hid=" & Uri.EscapeDataString(hid) & "&email=" & Uri.EscapeDataString(Email_ID)) Then
            Lic_Type = "Trial"
            run_ok = True
        Else
            MessageBox.Show("The trial could not be started on this computer: it has been used already, the server refused it OR there is no internet connection.", "License Trial Error")
        End If
    End Sub

    ''' <summary>Releases the online licence of this machine (on close).</summary>
    Public Sub Deactivate()
        If deactivation = "Off" Then Return
        If Not Ask("deactivate.php?orderid=" & Uri.EscapeDataString(Order_ID) & "&code=" & Uri.EscapeDataString(Sec_Code) & "&hid=" & Uri.EscapeDataString(Hid)) Then
            MessageBox.Show("The license could not be released from this computer: the server refused it OR there is no internet connection.", "License Deactivation Error")
        End If
    End Sub

    Private Function Ask(ByVal request As String) As Boolean
        Return InternetConnection() AndAlso web.DownloadString(URL & request).StartsWith("i")
    End Function
End Module
