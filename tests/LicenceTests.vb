Imports System.Net

''' <summary>
''' Each test points appPath at a new empty temp folder and sets QAgroup before License_Check, so no
''' licence file from another run is found.
''' </summary>
Public Class LicenceTests
    ' Closes the licence dialog (order_info) once it is shown, as a user closing it would; says whether it was shown.
    Private Shared Function CloseOrderInfoWhenShown() As Func(Of Boolean)
        ' Both lambdas capture this flag: the tick handler sets it and the returned function reads
        ' it after License_Check has returned.
        Dim shown As Boolean = False
        ' A Windows Forms timer ticks through the message loop, so it still fires while the modal
        ' dialog pumps messages; it stops after the first close.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' ToList copies the list first, because closing a form removes it
                               ' from Application.OpenForms during the loop.
                               For Each f In Application.OpenForms.OfType(Of order_info)().ToList()
                                   shown = True
                                   t.Stop()
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        Return Function() shown
    End Function

    Private Shared Function NewAppPath() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "lic" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    <Fact>
    Public Sub NoLicenceFileShowsDialogAndKeepsRunDisabled()
        appPath = NewAppPath()
        QAgroup = "QA4"
        direct_exit = False
        run_ok = True
        ' The closer is armed before License_Check because that call blocks while the dialog is
        ' open.
        Dim shown = CloseOrderInfoWhenShown()
        License_Check()
        Functions.set_controls()
        Assert.True(shown())
        Assert.False(run_ok)
        Dim form = WindowsApplication1.My.MyProject.Forms.Form1
        Assert.False(form.AnalysisToolStripButton.Enabled)
        form.AnalysisToolStripButton.Enabled = True ' later tests share this Form1 and set run_ok themselves
    End Sub

    <Fact>
    Public Sub LicenceFileRefusedByServerIsNotAccepted()
        ' A local server that refuses every request ("o") and keeps what was asked.
        Dim asked As New List(Of String)
        ' Binding to port 0 lets the system pick a free port; the listener is stopped at once so
        ' HttpListener can claim the same port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        ' License_Check sends its query to URL, as the recorded request checked at the end shows.
        URL = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Dim listener As New HttpListener()
        listener.Prefixes.Add(URL)
        listener.Start()
        ' GetContext blocks on this thread, and marking it as background lets the process end
        ' without breaking the endless loop.
        Dim serve As New Threading.Thread(Sub()
                                              Do
                                                  Dim ctx = listener.GetContext()
                                                  ' The test thread reads asked too, so every access
                                                  ' takes its lock.
                                                  SyncLock asked : asked.Add(ctx.Request.RawUrl) : End SyncLock
                                                  ctx.Response.OutputStream.Write(Text.Encoding.ASCII.GetBytes("o"), 0, 1)
                                                  ctx.Response.Close()
                                              Loop
                                          End Sub) With {.IsBackground = True}
        serve.Start()
        appPath = NewAppPath()
        QAgroup = "QA4"
        ' Each label is padded to 39 characters, so every value starts at the 40th character of
        ' its line.
        IO.File.WriteAllLines(appPath & "\License.txt", {"TYPE.  License Type: ".PadRight(39) & "Online", "ORID.  Order ID: ".PadRight(39) & "A1", "SECD.  Security Code: ".PadRight(39) & "S1"})
        Dim shown = CloseOrderInfoWhenShown()
        License_Check()
        Assert.False(run_ok)
        ' The server's refusal must keep Lic_Type off Online even though the file says Online.
        Assert.NotEqual("Online", Lic_Type)
        Assert.True(shown())
        SyncLock asked : Assert.Contains(asked, Function(a) a.Contains("orderid=A1") AndAlso a.Contains("code=S1")) : End SyncLock
    End Sub
End Class
