Imports System.Net
Imports System.Net.Mail

Public Class order_info

    ''' <summary>
    ''' The trial path only stores the address in Email_ID once it parses, then closes this form
    ''' before handing over to Trial_check.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'Trial button clicked
        If Not IsValidEmailFormat(TextBox4.Text) Then
            System.Windows.Forms.MessageBox.Show("Invalid email address!")
        Else
            Email_ID = TextBox4.Text
            Me.Close()
            Trial_check(Hid, "order_info")
        End If
    End Sub

    ''' <summary>
    ''' The MailAddress constructor throws on malformed input. The bare Catch turns any exception,
    ''' including those for empty text or Nothing, into False.
    ''' </summary>
    Public Function IsValidEmailFormat(s As String) As Boolean
        Try
            Dim x = New MailAddress(s)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This single WebClient is kept for the form's lifetime and reused by each submit to download
    ''' the activation reply.
    ''' </summary>
    Dim instance As New System.Net.WebClient()

    Public Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Submit license button clicked
        If InternetConnection() = False Then
            System.Windows.Forms.MessageBox.Show("Please connect to internet and try again.", "Quick Anchor No Internet Connection Error")
            ' The boxes are cleared and their now-empty text is copied into Order_ID and Sec_Code,
            ' so no stale order data stays in the shared values.
            TextBox1.Text = ""
            TextBox2.Text = ""
            Order_ID = TextBox1.Text
            Sec_Code = TextBox2.Text
            Exit Sub
        End If
        Order_ID = TextBox1.Text
        Sec_Code = TextBox2.Text
        Dim activateUrl As String
        ' EscapeDataString percent-encodes each value, so an order ID like "A 1&2" becomes
        ' "A%201%262" and cannot break the query string.
        activateUrl = URL & "activate.php?orderid=" & Uri.EscapeDataString(Order_ID) & "&code=" & Uri.EscapeDataString(Sec_Code)

        If (CheckPageExists(activateUrl)) Then
            ' The URL is requested a second time here, and only the reply's first character is
            ' used. "o" rejects the input and "i" writes the license file. Any other character
            ' leaves the form open with nothing changed.
            Lic_Check_1 = instance.DownloadString(activateUrl).Substring(0, 1)

            If Lic_Check_1 = "o" Then
                TextBox1.Text = ""
                TextBox2.Text = ""
                Order_ID = TextBox1.Text
                Sec_Code = TextBox2.Text
                System.Windows.Forms.MessageBox.Show("Invalid Order ID and/or Security Code OR no internet connection. Please enter your order information again to activate License. If you purchased an upgrade license, you will need to validate your upgrade first.", "Quick Anchor v4 License Activation Error")

            ElseIf Lic_Check_1 = "i" Then
                Lic_Type = "Online"

                Dim licfile As String
                ' The license file goes under parentPath for the QAPro group and under appPath
                ' otherwise.
                If QAgroup = "QAPro" Then
                    licfile = parentPath & "\License.txt"
                Else
                    licfile = appPath & "\License.txt"
                End If
                If My.Computer.FileSystem.FileExists(licfile) Then
                    System.IO.File.Delete(licfile)
                End If
                FileOpen(1, licfile, OpenMode.Output)
                ' TAB(40) pads each line to column 40, so every value lines up after its
                ' four-letter tag and label.
                PrintLine(1, "TYPE.  License Type: ", TAB(40), Lic_Type)
                PrintLine(1, "ORID.  Order ID: ", TAB(40), Order_ID)
                PrintLine(1, "SECD.  Security Code: ", TAB(40), Sec_Code)
                FileClose(1)
                Me.Close()
            End If
        Else
            TextBox1.Text = ""
            TextBox2.Text = ""
            Order_ID = TextBox1.Text
            Sec_Code = TextBox2.Text
            System.Windows.Forms.MessageBox.Show("Invalid Order ID and/or Security Code OR no internet connection. Please enter your order information again to Renew Key License.", "QA License Register Error")
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when GetResponse succeeds. Any exception, including the WebException
    ''' raised for an HTTP error status, gives False. Empty input and about:blank return False
    ''' without a request. The response is closed so its connection is released.
    ''' </summary>
    Private Function CheckPageExists(ByVal url As String) As Boolean
        If (String.IsNullOrEmpty(url)) Then
            Return False
        End If
        If url.Equals("about:blank") Then
            Return False
        End If

        Dim request As WebRequest = WebRequest.Create(url)
        Try
            Dim response As WebResponse = request.GetResponse()
            response.Close()
            request = Nothing
            Return True
        Catch exp As Exception
            request = Nothing
            Return False
        End Try
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'Exit button clicked: Mono ignores Close on Form1 while this dialog is modal, so License_Check closes Form1
        direct_exit = True
        Me.Close()
    End Sub
    Private Sub order_info_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub


End Class
