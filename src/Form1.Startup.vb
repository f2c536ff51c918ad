' Handles startup and result-selection events for the main form. On load it sizes and centers the
' window from the screen DPI and sets QAgroup from the name of the executable's parent folder. It
' then either loads a default input file or fills built-in defaults, copies preferences into the
' combos and deletes old report PDFs. The label and button handlers turn the clicked control's Tag
' into an anchor list index and set shared flags (WriteOutput, panelclearindex, run_Done or
' simprun_Done) before calling RunAnalysis, so those flags are already in place while it runs.
' Panel1_Paint draws two-part captions at positions scaled by the same DPI ratio.
Imports System.IO
Imports System.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A clicked result label reruns the analysis for the anchor in its Tag. fromlabel is 1 only
    ''' while this handler runs, and WriteOutput is 0 here, whereas the button handlers set it to 1.
    ''' </summary>
    Private Sub lbl_Click(sender As Object, e As EventArgs)
        fromlabel = 1
        WriteOutput = 0
        panelclearindex = 1
        AnchorProperties.AnchorList.ClearSelected()
        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
            ' For Adhesive the Tag is used directly as the list index, but for the other three
            ' types it is shifted down by one, so Tag 3 selects index 3 or index 2. Any other type
            ' text leaves the list with nothing selected.
            AnchorProperties.AnchorList.SelectedIndex = CType(sender, Label).Tag
        ElseIf AnchorProperties.AnchorType_Combo.Text = "Undercut" Or AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
            AnchorProperties.AnchorList.SelectedIndex = CType(sender, Label).Tag - 1

        End If
        ' Set before the run call so the flag is already in place while
        ' RunAnalysis executes.
        run_Done = True
        RunAnalysis(sender, e)
        ' The highlight is exclusive: after the run, every LightBlue label in the panel is reset
        ' to White, and then only the sender is marked.
        For Each x1 As Control In ResultPanel.QresultMain_Panel.Controls
            If TypeOf x1 Is Label Then
                If x1.BackColor = Color.LightBlue Then
                    x1.BackColor = Color.White
                End If

            End If
        Next
        If TypeOf sender Is Label Then
            CType(sender, Label).BackColor = Color.LightBlue
        End If
        fromlabel = 0
    End Sub
    ''' <summary>
    ''' Makes the same selection as lbl_Click but sets WriteOutput to 1 and leaves the label
    ''' highlighting alone.
    ''' </summary>
    Private Sub btn_Click(sender As Object, e As EventArgs)
        WriteOutput = 1
        panelclearindex = 1
        AnchorProperties.AnchorList.ClearSelected()
        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
            AnchorProperties.AnchorList.SelectedIndex = CType(sender, Button).Tag
        ElseIf AnchorProperties.AnchorType_Combo.Text = "Undercut" Or AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
            AnchorProperties.AnchorList.SelectedIndex = CType(sender, Button).Tag - 1
        End If
        run_Done = True

        RunAnalysis(sender, e)


    End Sub
    ''' <summary>
    ''' Differs from btn_Click only in setting simprun_Done instead of run_Done before RunAnalysis.
    ''' </summary>
    Private Sub simpbtn_click(sender As Object, e As EventArgs)
        WriteOutput = 1
        panelclearindex = 1
        AnchorProperties.AnchorList.ClearSelected()
        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then
            AnchorProperties.AnchorList.SelectedIndex = CType(sender, Button).Tag
        ElseIf AnchorProperties.AnchorType_Combo.Text = "Undercut" Or AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
            AnchorProperties.AnchorList.SelectedIndex = CType(sender, Button).Tag - 1
        End If
        simprun_Done = True
        RunAnalysis(sender, e)

    End Sub
    Private Sub interpolate(x1, y1, x2, y2, x, y)


    End Sub

    ''' <summary>
    ''' Returns True only when a request to the URL gets a response. Any exception from GetResponse,
    ''' such as an error status or no connection, gives False. WebRequest.Create is called outside
    ''' the Try.
    ''' </summary>
    Private Function CheckPageExists(url As String) As Boolean

        If String.IsNullOrEmpty(url) Then

            ' empty, not a valid url.
            Return False

        Else

            If url.Equals("about:blank") Then
                ' No page has been navigated to.
                Return False
            End If

            Dim request As WebRequest
            request = WebRequest.Create(url)

            Try
                Dim response As Net.WebResponse
                response = request.GetResponse
                response.Close()
                request = Nothing
                Return True
            Catch ex As Exception

                request = Nothing
                Return False

            End Try

        End If

    End Function
    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, any failing step below is skipped and loading continues.
        On Error Resume Next

        Title = "Quick Anchor v4"
        TitleBar.Select()
        GetLeftPanelControls(SummaryResults)
        GetControls(ResultPanel)


        Me.Text = Title

        ' dpiRATIO is computed only while it is still 0. For example, 144 DPI gives 1.5, so the
        ' form starts at 1296 by 825 and is then capped at the screen size minus 50.
        If dpiRATIO = 0 Then

            Dim Dval As Single
            Using grx As Graphics = Me.CreateGraphics

                Dval = grx.DpiX
            End Using
            dpiRATIO = Dval / 96

        End If

        screenWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        screenHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

        Me.Height = 550 * dpiRATIO

        Me.Width = 864 * dpiRATIO
        If Me.Width > screenWidth - 50 Then
            Me.Width = screenWidth - 50
        End If
        If Me.Height > screenHeight - 50 Then
            Me.Height = screenHeight - 50
        End If

        Me.Top = (screenHeight / 2) - (Me.Height / 2)
        Me.Left = (screenWidth / 2) - (Me.Width / 2)
        ' The folder that contains the executable's folder decides QAgroup: "bin" or the other
        ' listed name gives QAPro, and any other name gives QA4.
        appPath = Path.GetDirectoryName(Application.ExecutablePath)
        Dim dInfo As New IO.DirectoryInfo(appPath)
        Dim dParent As IO.DirectoryInfo = dInfo.Parent
        parentPath = dParent.FullName
        Dim parentfoldername = dParent.Name
        If parentfoldername = "bin" Or parentfoldername = "Quick Anchor Pro" Then
            QAgroup = "QAPro"
        Else
            QAgroup = "QA4"

        End If


        ' When a default input file sits beside the executable, it is loaded through the Open menu
        ' handler with filepathload preset. Otherwise the hard-coded defaults below are applied
        ' and the spacing and edge boxes become read-only.
        If My.Computer.FileSystem.FileExists(appPath & "\DefaultInput.txt") = True Then

            filepathload = appPath & "\DefaultInput.txt"
            OpenToolStripMenuItem_Click(sender, e)
            IChange = 1
            indexchange = 0
            FileClose()
        Else
            indexsteel = 1
            Sx_Box.ReadOnly = True
            Sy_Box.ReadOnly = True
            CL_Box.ReadOnly = True
            CR_Box.ReadOnly = True
            CT_Box.ReadOnly = True
            CB_Box.ReadOnly = True
            Lpx_Box.ReadOnly = True
            Lpy_Box.ReadOnly = True
            CpL_Box.ReadOnly = True
            CpT_Box.ReadOnly = True
            category = 1
            bondcat = 1
            tuncr = 650
            tcr = 200
            omega = 2.5
            SDCat = "C or higher"
            AnchorProperties.futa_Box.Text = 60000


            IChange = 1
            indexchange = 0
            D529 = "No"
            D629x = "No"
            D629y = "No"
            AnchorProperties.fy_Label.Text = "     "
            AnchorProperties.AnchorType_Combo.Text = "Headed Bolt"
            FileClose()
        End If
12:
        ' Runs after either branch and copies whatever SDCat, code and LC currently hold into the
        ' preference combos.
        CodePreferences.SDC_Combo.Text = SDCat
        CodePreferences.Code_Combo.Text = code

        CodePreferences.LC_Combo.Text = LC
        AnchorProperties.ha_Box.ReadOnly = False
        Hc_Box.ReadOnly = False
        AnchorProperties.hef_Box.ReadOnly = False
        AnchorProperties.da_Box.ReadOnly = False
        AnchorProperties.Ase_Box.ReadOnly = False
        ' Saves the picture's starting size before initial_image is called.
        originalheight = Arrange_Picture.Height
        originalwidth = Arrange_Picture.Width
        initial_image()
        indexchange = 0

        For Each fout As String In Directory.GetFiles(appPath, "*.pdf")
            ' Only the file name is matched, so the old reports ("Quick Anchor Report ...") are
            ' deleted and other PDFs and the manual stay. The match is case-sensitive.
            If Path.GetFileName(fout).Contains("Quick Anchor") And fout <> appPath & "\QuickAnchor_v4_Manual.pdf" Then
                File.Delete(fout)
            End If
        Next

    End Sub
    Private Sub Panel5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)


        Dim g As Graphics = e.Graphics
        Dim boldfont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim uautafont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)

        Dim caption As String

    End Sub
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)


        Dim g As Graphics = e.Graphics
        Dim boldfont As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim uautafont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold)


        Dim caption As String
        caption = "f"
        ' Each symbol is drawn as a 10-point "f" followed by an 8-point suffix placed 5 units
        ' right and 7 units down. All positions are multiplied by dpiRATIO so they follow the
        ' scaled layout.
        g.DrawString(caption, boldfont, Brushes.Black, 325 * dpiRATIO, 33 * dpiRATIO)
        caption = "uta"
        g.DrawString(caption, uautafont, Brushes.Black, 330 * dpiRATIO, 40 * dpiRATIO)
        caption = "f"
        g.DrawString(caption, boldfont, Brushes.Black, 505 * dpiRATIO, 33 * dpiRATIO)

        caption = "ya"
        g.DrawString(caption, uautafont, Brushes.Black, 510 * dpiRATIO, 40 * dpiRATIO)
        boldfont.Dispose()
        uautafont.Dispose()

    End Sub
End Class
