' Handles the main form's toolbar, navigation, input filtering and startup and shutdown steps.
' Swapping between edit and result views works by reordering the children of FrontPanel and
' LeftPanel, and GetControls and GetLeftPanelControls embed forms there first. The base-plate
' toggle and the layout key filters set indexchange and shared inputs such as ex_Box and ey_Box.
' The report-font dialog rebuilds the Output PDF fonts from deffont. Form1_Shown sets Lic_Type
' after the license step, and Form1_Closing reads it to decide whether to deactivate.
Imports System.Net.WebClient
Imports System.Net
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports PdfSharp.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws subscripted symbol labels: each base letter in the 10-point font is followed by a
    ''' smaller 8-point letter offset about 9 right and 8 down. Every coordinate is scaled by
    ''' dpiRATIO, so at a ratio of 1.5 the first "c" lands at (144, 28.5).
    ''' </summary>
    Private Sub AnchorLocation_Panel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AnchorLocation_Panel.Paint
        Dim gr As Graphics = e.Graphics
        Dim gr_font As New Font("Noto Sans", 10, FontStyle.Regular)
        Dim gr_fontarrange As New Font("Noto Sans", 8, FontStyle.Regular)

        gr.DrawString("c", gr_font, Brushes.Black, 96 * dpiRATIO, 19 * dpiRATIO)
        gr.DrawString("L", gr_fontarrange, Brushes.Black, 105 * dpiRATIO, 27 * dpiRATIO)
        gr.DrawString("s", gr_font, Brushes.Black, 173 * dpiRATIO, 19 * dpiRATIO)
        gr.DrawString("x", gr_fontarrange, Brushes.Black, 181 * dpiRATIO, 27 * dpiRATIO)

        gr.DrawString("c", gr_font, Brushes.Black, 242 * dpiRATIO, 19 * dpiRATIO)
        gr.DrawString("R", gr_fontarrange, Brushes.Black, 251 * dpiRATIO, 27 * dpiRATIO)

        gr.DrawString("c", gr_font, Brushes.Black, 96 * dpiRATIO, 49 * dpiRATIO)
        gr.DrawString("T", gr_fontarrange, Brushes.Black, 105 * dpiRATIO, 57 * dpiRATIO)
        gr.DrawString("s", gr_font, Brushes.Black, 173 * dpiRATIO, 49 * dpiRATIO)
        gr.DrawString("y", gr_fontarrange, Brushes.Black, 181 * dpiRATIO, 57 * dpiRATIO)

        gr.DrawString("c", gr_font, Brushes.Black, 242 * dpiRATIO, 49 * dpiRATIO)
        gr.DrawString("B", gr_fontarrange, Brushes.Black, 251 * dpiRATIO, 57 * dpiRATIO)
        ' Both fonts are created on every paint, so they are released here to avoid leaking GDI
        ' handles.
        gr_font.Dispose()
        gr_fontarrange.Dispose()
    End Sub

    Private Sub BasePlate_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BasePlate_CheckBox.CheckedChanged
        ' Any toggle marks the inputs as changed.
        indexchange = 1
        If BasePlate_CheckBox.Checked = True Then
            ifplate = "Yes"
            BasePlate_GroupBox.Enabled = True
        Else
            ifplate = "No"
            BasePlate_GroupBox.Enabled = False
            ' Eccentricities are cleared only when an axial load is present. Val returns 0 for
            ' empty or non-numeric text, so blank load boxes count as zero.
            If (Val(Loads.Nu_Box.Text) <> 0 Or Val(Loads.Nus_Box.Text) <> 0) = True Then
                If (Val(ex_Box.Text) <> 0 Or Val(ey_Box.Text) <> 0) = True Then
                    ex_Box.Text = 0
                    ey_Box.Text = 0
                End If
            End If
            If AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Then
                AnchorProperties.AnchorType_Combo.Text = "Headed Bolt"
            End If
            MessageBox.Show("Note: base plate will be required if there is bending moment or eccentrically applied axial load acting on the anchor(s).")
        End If
        ' Redraws the arrangement picture for either state of the checkbox.
        initial_image()
    End Sub

    Private Sub ResultModeToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultModeToolStripButton.Click
        ' Moving a control to child index 0 brings it to the front, so Item(0) then refers to it.
        FrontPanel.Controls.SetChildIndex(My.Forms.ResultPanel, 0)
        FrontPanel.Controls.Item(0).Show()
        ' The current front child is hidden before reordering; doing this after SetChildIndex
        ' would hide the newly chosen panel instead.
        LeftPanel.Controls.Item(0).Hide()
        LeftPanel.Controls.SetChildIndex(My.Forms.SummaryResults, 0)
        LeftPanel.Controls.Item(0).Show()
    End Sub

    ''' <summary>
    ''' A form must have TopLevel set to False before WinForms lets it be added as a child control,
    ''' and the border and docking settings make it fill the panel.
    ''' </summary>
    Public Sub GetControls(ByVal f As Form)
        f.TopLevel = False
        f.ControlBox = False
        f.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        f.Dock = DockStyle.Fill
        FrontPanel.Controls.Add(f)
    End Sub

    Public Sub GetLeftPanelControls(ByVal f As Form)
        f.TopLevel = False
        f.ControlBox = False
        f.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        f.Dock = DockStyle.Fill
        LeftPanel.Controls.Add(f)
    End Sub

    Private Sub EditToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripButton.Click
        FrontPanel.Controls.SetChildIndex(Arrange_Picture, 0)
        FrontPanel.Controls.Item(0).Show()
        LeftPanel.Controls.Item(0).Hide()
        LeftPanel.Controls.SetChildIndex(ArrangementPanel, 0)
        LeftPanel.Controls.Item(0).Show()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ProjectInformation.ShowDialog()

    End Sub

    Private Sub SplittingFailureToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplittingFailureToolStripButton.Click
        Splitting.ShowDialog()
    End Sub

    ''' <summary>
    ''' While the pointer is over a toolbar, its caption label turns orange; the matching MouseLeave
    ''' handler restores the brown colour. The pairings are ToolStrip2 to Label1, ToolStrip4 to
    ''' Label2, ToolStrip3 to Label3, ToolStrip6 to Label4 and ToolStrip7 to Label6.
    ''' </summary>
    Private Sub ToolStrip2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip2.MouseEnter
        Label1.BackColor = Color.FromArgb(231, 97, 33)
    End Sub

    Private Sub ToolStrip4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip4.MouseEnter
        Label2.BackColor = Color.FromArgb(231, 97, 33)
    End Sub

    Private Sub ToolStrip3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip3.MouseEnter
        Label3.BackColor = Color.FromArgb(231, 97, 33)
    End Sub

    Private Sub ToolStrip6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip6.MouseEnter
        Label4.BackColor = Color.FromArgb(231, 97, 33)
    End Sub

    Private Sub ToolStrip7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip7.MouseEnter
        Label6.BackColor = Color.FromArgb(231, 97, 33)
    End Sub
    Private Sub ToolStrip2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip2.MouseLeave
        Label1.BackColor = Color.FromArgb(165, 115, 71)
    End Sub

    Private Sub ToolStrip4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip4.MouseLeave
        Label2.BackColor = Color.FromArgb(165, 115, 71)
    End Sub
    Private Sub ToolStrip3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip3.MouseLeave
        Label3.BackColor = Color.FromArgb(165, 115, 71)
    End Sub

    Private Sub ToolStrip6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip6.MouseLeave
        Label4.BackColor = Color.FromArgb(165, 115, 71)
    End Sub

    Private Sub ToolStrip7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip7.MouseLeave
        Label6.BackColor = Color.FromArgb(165, 115, 71)
    End Sub
    Private Sub AdjustToolStripMargin()
        ' The margin scales with the menu width against a 1360-pixel base. The division gives a
        ' Double that is rounded into the Integer: a width of 2720 gives 20, and 1000 gives 7.35,
        ' which becomes 7.
        Dim margin_value As Integer = 10 * MenuBarTable.Width / 1360
        For Each barControl As Object In MenuBarTable.Controls
            If TypeOf barControl Is ToolStrip Then
                Dim strip As ToolStrip = barControl
                ' Only ToolStripButton items get the margin; other item types in the strips keep
                ' theirs.
                For Each stripItem As Object In strip.Items
                    If TypeOf stripItem Is ToolStripButton Then
                        Dim tsb As ToolStripButton = stripItem
                        tsb.Margin = New Padding(margin_value, 0, margin_value, 0)
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub TakeSnap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TakeSnap.Click
        ' The image reference is kept and assigned back to the picture after the clipboard copy.
        Dim back_image As Image = Arrange_Picture.Image
        My.Computer.Clipboard.SetImage(Arrange_Picture.Image)
        Arrange_Picture.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        Arrange_Picture.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        Arrange_Picture.Image = back_image
    End Sub

    Private Sub ReportFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReportFont.Click

        FontDialog1.FontMustExist = True
        ' Equal minimum and maximum sizes restrict the dialog to 11 points, so only the typeface
        ' is really chosen.
        FontDialog1.MaxSize = 11
        FontDialog1.MinSize = 11
        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = False
        ' This font is built from deffont before the dialog opens, so Cancel restores the face in
        ' use beforehand even if Apply was pressed during the dialog.
        Dim my_def_font As New System.Drawing.Font(deffont, 11)
        Dim dr As DialogResult = FontDialog1.ShowDialog()
        If dr = DialogResult.OK Then
            ' The OK path reuses the Apply handler, which ignores its sender.
            FontDialog1_Apply(Button1, New System.EventArgs)
        ElseIf dr = DialogResult.Cancel Then
            ' Controls holds only the form's direct children, so nested controls keep their font
            ' unless they inherit it.
            For Each c As Control In Controls
                c.Font = my_def_font
            Next
        End If

    End Sub
    Private Sub FontDialog1_Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply
        ' The chosen face name becomes deffont, and every Output PDF font is rebuilt with it at
        ' fixed sizes from 7 to 12 points in several styles.
        deffont = FontDialog1.Font.Name
        Output.regTBFont = New XFont(deffont, 10, XFontStyleEx.Regular)
        Output.regTB2Font = New XFont(deffont, 11, XFontStyleEx.Regular)
        Output.regFont = New XFont(deffont, 11, XFontStyleEx.Regular)
        Output.regSPFont = New XFont(deffont, 9, XFontStyleEx.Regular)
        Output.regSPFont_sqrt = New XFont(deffont, 7, XFontStyleEx.Regular)
        Output.regFont_BL = New XFont(deffont, 12, XFontStyleEx.Bold)
        Output.regSPFont_BL = New XFont(deffont, 9, XFontStyleEx.Bold)
        Output.regFont_UL = New XFont(deffont, 11, XFontStyleEx.Underline)
        Output.HFFont = New XFont(deffont, 11, XFontStyleEx.Bold)
        Output.HFItalicFont = New XFont(deffont, 11, XFontStyleEx.Italic)
        For Each c As Control In Controls
        Next
    End Sub

    Private Sub AnchorNo_Box_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AnchorNo_Box.KeyPress, Row_Box.KeyPress, Column_Box.KeyPress
        ' Anchor, row and column counts accept only digits and backspace (code 8), so no decimal
        ' point can be typed.
        If (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) And Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
        ' Character code 28 launches a web page in the default browser.
        If Asc(e.KeyChar) = 28 Then
            System.Diagnostics.Process.Start("https://secure.vendor.example/product/download.php?isbn=520080630M")
        End If
    End Sub

    Private Sub Layout_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sx_Box.KeyPress, Sy_Box.KeyPress, CT_Box.KeyPress, CB_Box.KeyPress, CL_Box.KeyPress, CR_Box.KeyPress, CpL_Box.KeyPress, CpT_Box.KeyPress, Lpx_Box.KeyPress, Lpy_Box.KeyPress
        ' Layout dimensions accept digits, backspace and the decimal point (code 46).
        If (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 46 Then
            ' A second decimal point is rejected: with "1.5" already in the box, typing "." is
            ' discarded.
            If sender.Text.IndexOf(e.KeyChar) <> -1 Then
                e.Handled = True
            End If
        End If
        ' This is set on every key press, including keys that were rejected.
        indexchange = 1
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' With no project file yet, Save works as Save As.
        If filepath = "" Then
            SaveAsToolStripButton_Click(sender, e)
        Else
            filesave(1)
        End If
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ' Opens the manual from the application folder with the system's default PDF handler.
        Process.Start(appPath & "\QuickAnchor_v4_Manual.pdf")
    End Sub
    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing Esc on the form opens the same web page as the anchor-count boxes do.
        If Asc(e.KeyChar) = 27 Then 'Key Esc
            System.Diagnostics.Process.Start("https://secure.vendor.example/product/download.php?isbn=520080630M")
        End If
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        License_Display.ShowDialog()
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim tolerance As Integer = 0
        Dim mydate As New DateTime(2026, 10, 4, 13, 30, 0)
        Dim dateOffset As New DateTimeOffset(mydate)
        Dim unixDateTime As Long = dateOffset.ToUnixTimeSeconds()
        Dim url_date As String = URL & "date.php"
        ' The server reply is converted with CDbl, so a non-numeric reply raises an exception
        ' here.
        Dim startDate As String = instance.DownloadString(url_date)
        If Math.Abs(CDbl(startDate) - unixDateTime) < tolerance Then
            ' "Online" is the value Form1_Closing tests before it deactivates the license.
            Lic_Type = "Online"
            Me.Text = "Quick Anchor v4"
            run_ok = True
            deactivation = "Off"
        Else
            License_Check_Message.Show()
            ' Lets the message form paint before the license check blocks the UI thread.
            Application.DoEvents()
            License_Check()
            Functions.set_controls()
            Me.Enabled = True
            Me.Focus()
            License_Check_Message.Close()
            ' CheckUpdate is reset before the version check, which runs only when
            ' InternetConnection reports a connection.
            CheckUpdate = 0
            If InternetConnection() = True Then
                Web_update.VersionCheck()
            End If
        End If

    End Sub

    Private Sub AboutUsToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutUsToolStripButton.Click
        FormAbout.ShowDialog()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Deactivation runs only for an online license, with a progress message painted through
        ' DoEvents before the blocking call.
        If Lic_Type = "Online" Then
            License_Deactivation_Message.Show()
            Application.DoEvents()
            LicenseModule.Deactivate()
            License_Deactivation_Message.Close()
        End If
    End Sub
    Private Sub ToolStrip6_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip6.ItemClicked

    End Sub
End Class
