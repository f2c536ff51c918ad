' Handles two jobs for the main form: it paints symbol labels on two panels, and it lets the user
' zoom, pan and rotate the drawing in Arrange_Picture with the mouse. The view state lives in
' shared fields: angle, panx/pany, panstartx/panstarty and originalwidth/originalheight. Each
' mouse or button handler updates those fields and then calls initial_image. Whether the left
' button does box zoom depends on the parity of numoftimes, which CheckBox1 and zoombox bump.
' Separately, any edit to an input control sets indexchange, and FormClosing checks that flag
' before it lets the window close.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim p As DateTime
    ''' <summary>
    ''' Each label is a main letter in a 10 to 12 point font, with a subscript in the 8 point font
    ''' placed about 8 to 14 units right and 5 to 8 units lower. Every coordinate is multiplied by
    ''' dpiRATIO so the labels stay in place on scaled displays. The "Symbol" font maps Latin
    ''' letters to Greek glyphs.
    ''' </summary>
    Private Sub Panel13_Paint(sender As Object, e As PaintEventArgs)
        Dim panel13gr = e.Graphics
        Dim Font2 As Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        Dim Font3 As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        Dim Font4 As Font = New Font("Microsoft Sans Serif", 11, FontStyle.Regular)

        Dim Font5 As Font = New Font("Symbol", 12, FontStyle.Regular)
        panel13gr.DrawString("k", Font2, Brushes.Black, 117 * dpiRATIO, 30 * dpiRATIO)
        panel13gr.DrawString("c", Font3, Brushes.Black, 125 * dpiRATIO, 35 * dpiRATIO)
        panel13gr.DrawString("c", Font2, Brushes.Black, 111 * dpiRATIO, 65 * dpiRATIO)
        panel13gr.DrawString("ac", Font3, Brushes.Black, 119 * dpiRATIO, 70 * dpiRATIO)
        panel13gr.DrawString("V", Font2, Brushes.Black, 109 * dpiRATIO, 100 * dpiRATIO)
        panel13gr.DrawString("sa", Font3, Brushes.Black, 119 * dpiRATIO, 105 * dpiRATIO)

        panel13gr.DrawString("Y", Font5, Brushes.Black, 500 * dpiRATIO, 30 * dpiRATIO)
        panel13gr.DrawString("c N", Font3, Brushes.Black, 515 * dpiRATIO, 39 * dpiRATIO)
        ' The comma is drawn separately in the 11 point font so it sits in the gap of the "c N"
        ' subscript, raised 4 units above it.
        panel13gr.DrawString(",", Font4, Brushes.Black, 521 * dpiRATIO, 35 * dpiRATIO)
        panel13gr.DrawString("N", Font2, Brushes.Black, 514 * dpiRATIO, 65 * dpiRATIO)
        panel13gr.DrawString("p", Font3, Brushes.Black, 525 * dpiRATIO, 70 * dpiRATIO)
        panel13gr.DrawString("l", Font5, Brushes.Black, 514 * dpiRATIO, 100 * dpiRATIO)
        panel13gr.DrawString("a", Font3, Brushes.Black, 525 * dpiRATIO, 108 * dpiRATIO)
        ' Fresh fonts are created on every paint, so they are released here to avoid leaking a
        ' handle each repaint.
        Font2.Dispose()
        Font3.Dispose()
        Font4.Dispose()
        Font5.Dispose()
    End Sub
    ''' <summary>
    ''' Uses the same letter-plus-subscript layout as Panel13_Paint, for two labels 140 units apart.
    ''' </summary>
    Private Sub Panel14_Paint(sender As Object, e As PaintEventArgs)
        Dim panel14gr = e.Graphics

        Dim Font5 As Font = New Font("Symbol", 12, FontStyle.Regular)
        Dim Font6 As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        panel14gr.DrawString("t", Font5, Brushes.Black, 425 * dpiRATIO, 150 * dpiRATIO)
        panel14gr.DrawString("uncr", Font6, Brushes.Black, 435 * dpiRATIO, 158 * dpiRATIO)
        panel14gr.DrawString("t", Font5, Brushes.Black, 565 * dpiRATIO, 150 * dpiRATIO)
        panel14gr.DrawString("cr", Font6, Brushes.Black, 575 * dpiRATIO, 158 * dpiRATIO)
    End Sub
    ''' <summary>
    ''' Any edit flagged by ComboBox_SelectedIndexChanged cancels the close and shows Form5 in its
    ''' place; with no edits the form disposes itself.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'We end up here if clicking the "X" button on the window or Alt+F4 or rt click in notif icon opens close
        'Also Restart or Exit from over all into will do that
        If indexchange > 0 Then
            e.Cancel = True
            Form5.Show()
        Else
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' This one handler is shared by the combos and text boxes. Abrg_Box hooks Validating rather
    ''' than TextChanged, so it flags only when focus leaves that box.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ConCrack_Combo.SelectedIndexChanged, ConType_Combo.SelectedIndexChanged, Grout_Combo.SelectedIndexChanged, Shear_Combo.SelectedIndexChanged, Tension_Combo.SelectedIndexChanged, Abrg_Box.Validating, epsilon0_Box.TextChanged, fc_Box.TextChanged, Nu_Box.TextChanged, Nus_Box.TextChanged, Nuseis_Box.TextChanged, Mux_Box.TextChanged, Muxs_Box.TextChanged, Muxseis_Box.TextChanged, Muy_Box.TextChanged, Muys_Box.TextChanged, Muyseis_Box.TextChanged, Vux_Box.TextChanged, Vuxseis_Box.TextChanged, Vuy_Box.TextChanged, Vuyseis_Box.TextChanged, Muz_Box.TextChanged, Muzseis_Box.TextChanged, D529_Box.TextChanged, D629x_Box.TextChanged, D629y_Box.TextChanged
        'We use this Flag that allows us to check if user changed combobox items
        indexchange = 1
    End Sub

    Private Sub RunToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' The limit is the design size scaled by dpiRATIO; at a ratio of 1.5 the cap is 981 high by
    ''' 1296 wide. Setting Height or Width here raises SizeChanged again, and that second pass finds
    ''' the form within limits.
    ''' </summary>
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        'DO not allow size change larger than intial start size used in designs

        If (Me.Height) > (654 * dpiRATIO) Then
            Me.Height = (654 * dpiRATIO)
        End If
        If (Me.Width) > (864 * dpiRATIO) Then
            Me.Width = (864 * dpiRATIO)
        End If
        ' Resetting the view refits the picture to the box's new size.
        Button1.PerformClick()
    End Sub
    ' Windows scales MinimumSize with the form and holds the window to it when code sets its size; Mono does neither.
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        ' The MinimumSize is read before scaling so the code can tell whether the base class
        ' already scaled it. If it did not, a 400x300 minimum with factor 1.25 becomes 500x375.
        Dim min As Size = MinimumSize
        MyBase.ScaleControl(factor, specified)
        If MinimumSize = min Then MinimumSize = New Size(min.Width * factor.Width, min.Height * factor.Height)
    End Sub
    Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
        ' The minimum is applied here too, so code that sets the size can't shrink the form below
        ' it.
        MyBase.SetBoundsCore(x, y, Math.Max(width, MinimumSize.Width), Math.Max(height, MinimumSize.Height), specified)
    End Sub
    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        'Clicking on Info icon, in toolbar--click
        FormAbout.ShowDialog(Me)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs)
        Process.Start("https://secure.vendor.example/product/download.php?isbn=520080630M")
    End Sub
    Private Sub CheckForUpdateToolStripMenuItem_Click(sender As Object, e As EventArgs)
        CheckUpdate = 1
        Web_update.VersionCheck()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim RegistrationOption As String
        ' Only the "QAPro" and "QA4" groups choose a link.
        If QAgroup = "QAPro" Then
            RegistrationOption = "https://secure.vendor.example/product/download.php?isbn=PR8800NL"

        End If
        If QAgroup = "QA4" Then
            RegistrationOption = "https://secure.vendor.example/product/download.php?isbn=520080630"
        End If
        Process.Start(RegistrationOption)



    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clearing CheckBox1 only raises CheckedChanged if the box was ticked, which also keeps
        ' numoftimes even. The view then returns to no rotation, no pan, and the picture box's
        ' current size.
        CheckBox1.Checked = False
        angle = 0
        panx = 0
        pany = 0
        panstartx = 0
        panstarty = 0
        wheeldownx = 0
        wheeldowny = 0
        originalwidth = Arrange_Picture.Width
        originalheight = Arrange_Picture.Height

        initial_image()

    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        numoftimes += 1
        If CheckBox1.Checked Then
            Cursor = magcur

        Else
            Cursor = Cursors.Default
        End If

    End Sub
    Private Sub zoombox_Click(sender As Object, e As EventArgs)
        numoftimes += 1
    End Sub
    Private Sub PictureBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles Arrange_Picture.MouseWheel
        If (e.Delta <> 0) Then

            ' The size grows by Delta/1000 of itself, so one 120 notch turns a width of 500 into
            ' 560, and -120 turns it into 440.
            originalwidth += CInt(originalwidth * e.Delta / 1000)
            originalheight += CInt(originalheight * e.Delta / 1000)
            initial_image()
        End If
    End Sub

    Private Sub PictureBox_MouseMiddleDown(sender As Object, e As MouseEventArgs) Handles Arrange_Picture.MouseDown
        ' The centre is refreshed on every press so rotation in MouseMove pivots on the picture
        ' box's current middle.
        center(0) = Arrange_Picture.Width / 2
        center(1) = Arrange_Picture.Height / 2

        If e.Button = Windows.Forms.MouseButtons.Middle And My.Computer.Keyboard.CtrlKeyDown Then


            initial_image()
            msdownx = e.X
            msdowny = e.Y
        ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
            ' The press point is stored relative to the current pan, so a new drag continues from
            ' the existing offset rather than jumping back.
            wheeldownx = e.X - panx
            wheeldowny = e.Y - pany

            Cursor = pancur
        End If

    End Sub
    Private Sub PictureBox_MouseDown(sender As Object, e As MouseEventArgs) Handles Arrange_Picture.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And numoftimes Mod 2 = 1 Then
            ' The press point is stored negated so that e.X + msdownx later gives the signed drag
            ' width.
            msdownx = -e.X
            msdowny = -e.Y

        End If

    End Sub
    Private Sub PictureBox_MouseUp(sender As Object, e As MouseEventArgs) Handles Arrange_Picture.MouseUp
        numkeypress = 0
        If CheckBox1.Checked Then
            Cursor = magcur

        Else
            Cursor = Cursors.Default
        End If
        If e.Button = Windows.Forms.MouseButtons.Middle And My.Computer.Keyboard.CtrlKeyDown Then
            ' This turns the rotated-frame offset (panstartx, panstarty) back into screen
            ' coordinates by rotating it through angle. It is the inverse of the rotation in
            ' MouseMove.
            panx = (panstartx * Math.Cos(angle) - panstarty * Math.Sin(angle))
            pany = (panstartx * Math.Sin(angle) + panstarty * Math.Cos(angle))
            angi = 0

        End If
        If (e.Button = Windows.Forms.MouseButtons.Left And numoftimes Mod 2 = 1) Then

            ' A drag whose larger signed extent is 0 ends here, which avoids dividing by zero
            ' below.
            If Math.Max(e.X + msdownx, e.Y + msdowny) = 0 Then
                Exit Sub
            End If
            'keep scale in same proportion as H and W also keep so that whole new drawing 
            'will appear inside original drawing frame
            If Math.Abs(e.Y + msdowny) > Math.Abs(e.X + msdownx) Then scalein = Math.Abs(Arrange_Picture.Height) / Math.Abs(e.Y + msdowny)
            If Math.Abs(e.Y + msdowny) <= Math.Abs(e.X + msdownx) Then scalein = Math.Abs(Arrange_Picture.Width) / Math.Abs(e.X + msdownx)
            ' The pan first shifts by the box's (negated) corner and is then scaled, so the boxed
            ' region becomes the new view.
            panstartx = (panstartx + msdownx) * Math.Abs(scalein)
            panstarty = (panstarty + msdowny) * Math.Abs(scalein)
            originalwidth = originalwidth * Math.Abs(scalein)
            originalheight = originalheight * Math.Abs(scalein)

            initial_image()
            'typical values (-282,-158) , (301,168) 

        End If

    End Sub
    Private Sub PictureBox_MouseMove(sender As Object, e As MouseEventArgs) Handles Arrange_Picture.MouseMove
        pens.DashPattern = New Single() {1, 2, 1, 2}
        If e.Button = Windows.Forms.MouseButtons.Middle And My.Computer.Keyboard.CtrlKeyDown Then
            delf = v1(0) * v2(1) - v2(0) * v1(1)
            v1(0) = e.X - center(0) : v1(1) = e.Y - center(1)
            v2(0) = msdownx - center(0) : v2(1) = msdowny - center(1)
            ' The angle between the centre-to-press and centre-to-cursor vectors comes from the
            ' arc cosine of their normalized dot product, added to angi. For v1=(10,0) and
            ' v2=(0,10), the dot product is 0, giving π/2. The cross product del is then 100,
            ' which is positive, so angle becomes -π/2.
            angle = angi + Math.Acos((v1(0) * v2(0) + v1(1) * v2(1)) / Math.Sqrt((v1(0) ^ 2 + v1(1) ^ 2)) / Math.Sqrt(v2(0) ^ 2 + v2(1) ^ 2))
            del = v1(0) * v2(1) - v2(0) * v1(1)
            If del > 0 Then angle = -angle
            ' Magnitudes between 1.5π and 2π have their sign flipped again.
            If Math.Abs(angle) > 1.5 * Math.PI And Math.Abs(angle) < 2 * Math.PI Then angle = -angle
            numkeypress += 1

            initial_image()

        ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
            panx = e.X - wheeldownx
            pany = e.Y - wheeldowny
            ' The screen pan is rotated by -angle into the drawing's frame and stored in
            ' panstartx/panstarty, so MouseUp can rotate it back after a rotation.
            panstartx = ((e.X - wheeldownx) * Math.Cos(angle) + (e.Y - wheeldowny) * Math.Sin(angle))
            panstarty = (-(e.X - wheeldownx) * Math.Sin(angle) + (e.Y - wheeldowny) * Math.Cos(angle))

            initial_image()
        End If

        If e.Button = Windows.Forms.MouseButtons.Left And numoftimes Mod 2 = 1 Then
            'Draw a rectangle as mouse moves along from msdownx,msdowny to e.X,e.Y 
            'msdownx & msdowny are negative of the msdown position
            'use widths and heights as absolute values to avoid negative heights if msdown position is larger than move position
            'Use image at start of box drawing
            Refresh()
            initial_image()
            g.DrawRectangle(pens, -msdownx, -msdowny, Math.Abs(e.X + msdownx), Math.Abs(e.Y + msdowny))

            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The result has no declared type, so it comes back as an Object holding a two-element Single
    ''' array. It uses the same rotation as panstartx/panstarty in MouseMove. For example, (1,0) at
    ''' π/2 gives (0,-1).
    ''' </summary>
    Public Function rotatenew(X As Single, Y As Single, angle As Single) ' giving the rotated x,y
        'Rotation with no translation - rotation will always be about frame Centre i.e it picture box
        Dim myarray(1) As Single
        myarray(0) = X * Math.Cos(angle) + Y * Math.Sin(angle)
        'Rotation old in 900 View angled design
        myarray(1) = -X * Math.Sin(angle) + Y * Math.Cos(angle)
        Return myarray

    End Function

End Class
