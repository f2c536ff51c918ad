Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Pointer position when the title bar was pressed; the window moves by the offset on release.
    Dim dragStart As Point

    ''' <summary>
    ''' Handles Form1's commands and input checks. Toolbar buttons open modal dialogs, and the
    ''' custom title-bar buttons minimise, maximise, close and recolour the window. The anchor count
    ''' fills the row and column boxes and locks or unlocks the spacing and edge boxes. Edits set
    ''' the shared indexchange flag that marks unsaved changes, then redraw the arrangement through
    ''' initial_image. Opening a file takes a path from filepathload or a dialog, loads it with
    ''' openfile, and then clears indexchange, so only later edits count as unsaved.
    ''' </summary>
    Private Sub AddAnchorsToolStripButton_Click(sender As Object, e As EventArgs) Handles AddAnchorsToolStripButton.Click
        AnchorProperties.ShowDialog()
    End Sub

    Private Sub MaterialPropertiesToolStripButton_Click(sender As Object, e As EventArgs) Handles MaterialPropertiesToolStripButton.Click
        MaterialProperties.ShowDialog()
    End Sub

    Private Sub AddLoadsToolStripButton_Click(sender As Object, e As EventArgs) Handles AddLoadsToolStripButton.Click
        Loads.ShowDialog()
    End Sub

    Private Sub PreferencesToolStripButton_Click(sender As Object, e As EventArgs) Handles PreferencesToolStripButton.Click
        CodePreferences.ShowDialog()
    End Sub

    Private Sub MinimizeWindow_Click(sender As Object, e As EventArgs) Handles MinimizeWindow.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub RestoreWindow_Click(sender As Object, e As EventArgs) Handles RestoreWindow.Click
        ' Any state other than Maximized, such as Normal, goes to Maximized.
        If WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Normal
        Else
            WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub CloseWindow_Click(sender As Object, e As EventArgs) Handles CloseWindow.Click
        ' Form1_FormClosing asks about unsaved changes.
        Close()
    End Sub

    Private Sub CloseWindow_MouseDown(sender As Object, e As MouseEventArgs) Handles CloseWindow.MouseDown
        ' While the button is held down it shows a lighter red than the hover colour.
        CloseWindow.BackColor = Color.FromArgb(255, 128, 128)
    End Sub

    Private Sub CloseWindow_MouseEnter(sender As Object, e As EventArgs) Handles CloseWindow.MouseEnter, CloseWindow.MouseUp
        ' MouseUp shares this handler, so releasing the button while still over it returns it to
        ' the hover red.
        CloseWindow.BackColor = Color.Red
    End Sub

    Private Sub CloseWindow_MouseLeave(sender As Object, e As EventArgs) Handles CloseWindow.MouseLeave
        ' This is the colour the button has when the pointer is not over it.
        CloseWindow.BackColor = Color.FromArgb(64, 89, 114)
    End Sub

    Private Sub TitleBar_MouseDown(sender As Object, e As MouseEventArgs) Handles TitleBar.MouseDown, Title1.MouseDown
        dragStart = Cursor.Position
    End Sub

    Private Sub TitleBar_MouseUp(sender As Object, e As MouseEventArgs) Handles TitleBar.MouseUp, Title1.MouseUp
        ' The window moves only on release and does not follow the pointer during the drag. For
        ' example, a press at (100, 50) and a release at (160, 40) move it 60 right and 10 up.
        Left += Cursor.Position.X - dragStart.X
        Top += Cursor.Position.Y - dragStart.Y
    End Sub

    ''' <summary>
    ''' Fills Row_Box and Column_Box from the anchor count: "Grid" takes the most nearly square
    ''' rows x columns with no more rows than columns (12 gives 3 x 4); "Perimeter" counts
    ''' NROW*NCOL-(NROW-2)*(NCOL-2) = 2*(NROW+NCOL)-4 anchors (10 gives 3 x 4). "0" resets the
    ''' layout to the default drawing.
    ''' </summary>
    Friend Sub AnchorNo_Box_Validating(sender As Object, e As EventArgs) Handles AnchorNo_Box.Validating
        ' Val gives 0 for empty or non-numeric text, so such text skips both branches and only
        ' initial_image runs. "00" also gives 0 but does not match "0", so nothing is reset.
        Dim n As Integer = Val(AnchorNo_Box.Text)
        Dim r As Integer
        If AnchorNo_Box.Text = "0" Then
            ' Clears the count, the row and column boxes, and every spacing and edge box, so the
            ' default drawing has no leftover values.
            For Each b As TextBox In {AnchorNo_Box, Row_Box, Column_Box, Sx_Box, Sy_Box, CL_Box, CR_Box, CT_Box, CB_Box, Lpx_Box, Lpy_Box, CpL_Box, CpT_Box}
                b.Text = ""
            Next
            SetLayoutReadOnly(True)
        ElseIf n > 0 Then
            If Title = "Quick Anchor v3 Free Edition" And n > 4 Then
                AnchorNo_Box.Text = ""
                MsgBox("Maximum number of anchors allowed in this free version is 4")
            ElseIf Grid_Combo.Text = "Perimeter" Then
                ' Rows plus columns come to (n + 4) \ 2. For example, 8 anchors give r = 3 and 6 -
                ' 3 = 3 columns, a 3 x 3 ring of 8.
                r = (n + 4) \ 4
                Row_Box.Text = r
                Column_Box.Text = (n + 4) \ 2 - r
            Else
                ' Starts at the whole part of the square root and steps down to the first divisor.
                ' For n of at least 1, r starts at 1 or more, and it stops at 1 for a prime. For
                ' example, 7 gives r = 2, then r = 1, which makes 1 x 7.
                r = Int(Math.Sqrt(n))
                Do While n Mod r <> 0
                    r -= 1
                Loop
                Row_Box.Text = r
                Column_Box.Text = n \ r
            End If
            ' Unlocks the boxes only if the count survived the free-edition check.
            If AnchorNo_Box.Text <> "" Then SetLayoutReadOnly(False)
        End If
        ' Runs on every path, including reset and rejected input, so the picture always matches
        ' the boxes.
        initial_image()
    End Sub

    Private Sub SetLayoutReadOnly(value As Boolean)
        ' The count, row, column and eccentricity boxes are not in this list, so their read-only
        ' state never changes here.
        For Each b As TextBox In {Sx_Box, Sy_Box, CL_Box, CR_Box, CT_Box, CB_Box, Lpx_Box, Lpy_Box, CpL_Box, CpT_Box}
            b.ReadOnly = value
        Next
    End Sub

    Friend Sub Layout_Validating(sender As Object, e As EventArgs) Handles Sx_Box.Validating, Sy_Box.Validating, CL_Box.Validating, CR_Box.Validating, CT_Box.Validating, CB_Box.Validating, Lpx_Box.Validating, Lpy_Box.Validating, CpL_Box.Validating, CpT_Box.Validating, ex_Box.Validating, ey_Box.Validating
        ' Only a typed value marks a change: closing the window validates the box again.
        If sender.Modified Then indexchange = 1 : sender.Modified = False
        ' As in BasePlate_CheckBox_CheckedChanged: without a base plate, an axial load keeps the
        ' eccentricities at zero.
        If (sender Is ex_Box Or sender Is ey_Box) AndAlso BasePlate_CheckBox.Checked = False AndAlso Val(sender.Text) <> 0 AndAlso (Val(Loads.Nu_Box.Text) <> 0 Or Val(Loads.Nus_Box.Text) <> 0) Then
            sender.Text = 0
            MessageBox.Show("Note: base plate will be required if there is bending moment or eccentrically applied axial load acting on the anchor(s).")
        End If
        ' Redraws even when nothing was typed, because validation also fires when focus just
        ' passes through.
        initial_image()
    End Sub

    Private Sub Grid_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Grid_Combo.SelectedIndexChanged
        indexchange = 1
        ' A pick by the user fits rows and columns to the new type; openfile sets the type before
        ' the counts it reads.
        If Grid_Combo.Focused Then AnchorNo_Box_Validating(sender, e) Else initial_image()
    End Sub

    Private Sub Combo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Grid_Combo.KeyPress, AnchorType_Combo.KeyPress, ConCrack_Combo.KeyPress, ConType_Combo.KeyPress, Grout_Combo.KeyPress, Shear_Combo.KeyPress, Tension_Combo.KeyPress
        ' The lists are picked from, not typed into.
        e.Handled = True
    End Sub

    Private Sub BasePlate_GroupBox_Paint(sender As Object, e As PaintEventArgs) Handles BasePlate_GroupBox.Paint
        Dim gr As Graphics = e.Graphics
        Dim gr_font As New Font("Noto Sans", 10, FontStyle.Regular)
        Dim gr_fontarrange As New Font("Noto Sans", 8, FontStyle.Regular)
        ' As on AnchorLocation_Panel: each symbol sits 21 px left of and 5 px above its box, its
        ' subscript 9 px further right and 8 px lower.
        gr.DrawString("L", gr_font, Brushes.Black, 15 * dpiRATIO, 20 * dpiRATIO)
        gr.DrawString("px", gr_fontarrange, Brushes.Black, 24 * dpiRATIO, 28 * dpiRATIO)
        gr.DrawString("L", gr_font, Brushes.Black, 90 * dpiRATIO, 20 * dpiRATIO)
        gr.DrawString("py", gr_fontarrange, Brushes.Black, 99 * dpiRATIO, 28 * dpiRATIO)
        gr.DrawString("c", gr_font, Brushes.Black, 166 * dpiRATIO, 20 * dpiRATIO)
        gr.DrawString("pL", gr_fontarrange, Brushes.Black, 175 * dpiRATIO, 28 * dpiRATIO)
        gr.DrawString("c", gr_font, Brushes.Black, 239 * dpiRATIO, 20 * dpiRATIO)
        gr.DrawString("pT", gr_fontarrange, Brushes.Black, 248 * dpiRATIO, 28 * dpiRATIO)
    End Sub

    Private Sub Eccentricities_Panel_Paint(sender As Object, e As PaintEventArgs) Handles Eccentricities_Panel.Paint
        Dim gr As Graphics = e.Graphics
        Dim gr_font As New Font("Noto Sans", 10, FontStyle.Regular)
        Dim gr_fontarrange As New Font("Noto Sans", 8, FontStyle.Regular)
        ' Uses the same offsets as the base plate symbols: each subscript sits 9 px right of and 8
        ' px below its letter.
        gr.DrawString("e", gr_font, Brushes.Black, 129 * dpiRATIO, 45 * dpiRATIO)
        gr.DrawString("x", gr_fontarrange, Brushes.Black, 138 * dpiRATIO, 53 * dpiRATIO)
        gr.DrawString("e", gr_font, Brushes.Black, 239 * dpiRATIO, 45 * dpiRATIO)
        gr.DrawString("y", gr_fontarrange, Brushes.Black, 248 * dpiRATIO, 53 * dpiRATIO)
    End Sub

    ''' <summary>
    ''' Opens filepathload when Form1_Load set it, else the file picked in OpenFileDialog1.
    ''' </summary>
    Public Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' filepathload is used once and then cleared, so every later open shows the dialog.
        If filepathload <> "" Then
            filepath = filepathload
            filepathload = ""
        ElseIf OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            filepath = OpenFileDialog1.FileName
        Else
            Exit Sub
        End If
        openfile(1)
        ' Leaves the lock state unchanged when the loaded count is zero or blank.
        If Val(AnchorNo_Box.Text) > 0 Then SetLayoutReadOnly(False)
        initial_image()
        ' Reset last, so changes flagged by handlers while openfile filled the boxes do not count
        ' as unsaved.
        indexchange = 0
    End Sub

    Private Sub OpenToolStripButton_Click(sender As Object, e As EventArgs) Handles OpenToolStripButton.Click
        ' The dialog's result is not read; the open follows in every case.
        If indexchange > 0 Then
            Form5Copy.ShowDialog()
        End If
        OpenToolStripMenuItem_Click(sender, e)
    End Sub

    Friend Sub SaveAsToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripButton.Click
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' filepath is set before filesave, so a later Save writes to this file. Cancel leaves
            ' filepath as it was.
            filepath = SaveFileDialog1.FileName
            filesave(1)
        End If
    End Sub

    Private Sub DefaultToolStripButton_Click(sender As Object, e As EventArgs) Handles DefaultToolStripButton.Click
        ' The project's own file and its unsaved state stay as they were.
        Dim projectfile As String = filepath, changed = indexchange
        ' Writes the current inputs to the file that Form1_Load opens at start-up when it exists.
        filepath = appPath & "\DefaultInput.txt"
        filesave(1)
        filepath = projectfile
        indexchange = changed
    End Sub

    Private Sub Sustain_GroupBox_Paint(sender As Object, e As PaintEventArgs) Handles Sustain_GroupBox.Paint
        ' As on Loads: each sustained load's symbol and subscript left of its box.
        Dim subscripts() As String = {"ua,s", "ux,s", "uy,s"}
        Dim boxes() As TextBox = {Nus_Box, Muxs_Box, Muys_Box}
        ' Each symbol sits 60 px left of its box, its subscript 12 px right of and 6 px below the
        ' symbol, and "=" 44 px right. For example, a box at Left 120 puts N at 60, "ua,s" at 72
        ' and "=" at 104. Only the first box gets N; the other two get M.
        Dim subfont As New Font(Sustain_GroupBox.Font.FontFamily, 7, FontStyle.Bold)
        For k As Integer = 0 To 2
            Dim x As Single = boxes(k).Left - 60
            e.Graphics.DrawString(IIf(k = 0, "N", "M"), Sustain_GroupBox.Font, Brushes.Black, x, boxes(k).Top + 2)
            e.Graphics.DrawString(subscripts(k), subfont, Brushes.Black, x + 12, boxes(k).Top + 8)
            e.Graphics.DrawString("=", Sustain_GroupBox.Font, Brushes.Black, x + 44, boxes(k).Top + 2)
        Next
    End Sub

End Class
