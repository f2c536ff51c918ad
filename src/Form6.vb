''' <summary>
''' Works out a bolt's stress area and its head's bearing area from a nominal diameter, a thread
''' series and a head shape, then passes the diameter and both areas back to the AnchorProperties
''' form on OK. Picking a size in Combo1 sets D and writes it into Text1, and Text1's TextChanged
''' handler runs Calculate; the thread and head combos call Calculate directly. Calculate fills in
''' the thread count and head width from tables keyed on Combo1's text. The flags indexthread and
''' indexF let a value the user typed into Text3 or Text4 survive one pass. Form1 stays disabled
''' while the dialog is open.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' D is the nominal diameter in inches, nt the thread count, F the head width across flats, and
    ''' Area and Bearing the last results. All start at zero, and Calculate does nothing while D, nt
    ''' or F is zero.
    ''' </summary>
    Dim D, nt, F, Area, Bearing As Double
    ''' <summary>
    ''' Each is set to 1 by the Text3 and Text4 handlers and back to 0 by the next Calculate that
    ''' gets past its zero checks.
    ''' </summary>
    Dim indexthread, indexF As Integer
    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' For these anchor types the head shape, head width and bearing area controls are greyed
        ' out.
        If AnchorProperties.AnchorType_Combo.Text = "J or L Hook" Or
        AnchorProperties.AnchorType_Combo.Text = "Adhesive" Or
        AnchorProperties.AnchorType_Combo.Text = "Undercut" Or
        AnchorProperties.AnchorType_Combo.Text = "Expansion" Or
        AnchorProperties.AnchorType_Combo.Text = "Screw" Then
            Label7.Enabled = False
            Label8.Enabled = False
            Label9.Enabled = False
            Label10.Enabled = False
            Combo3.Enabled = False
            Text4.Enabled = False
            Text5.Enabled = False
            PictureBox1.Enabled = False
        End If
        ' The main form stays disabled while this dialog is open. It is enabled again when the
        ' dialog closes or on OK.
        Form1.Enabled = False

        PictureBox1.Enabled = True

        ' Seeds the working values from the text boxes. Val gives 0 for blank or non-numeric text,
        ' and then the Calculate call below returns without changing anything.
        D = Val(Text1.Text)
        nt = Val(Text3.Text)
        F = Val(Text4.Text)

        ' A headed stud has no threads, so the thread series and count are locked. Calculate uses
        ' the full shank area for this type.
        If AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Then
            Combo2.Enabled = False
            Text3.Enabled = False
        End If

        Calculate()
    End Sub

    Private Sub Form6_FormClosed(sender As Object, e As EventArgs) Handles MyBase.FormClosed
        ' Runs however the dialog closes, including the window's close button, so the main form is
        ' never left disabled.
        Form1.Enabled = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Copies the text shown in the boxes, not the fields, so values typed or edited by hand
        ' are what get passed back.
        AnchorProperties.da_Box.Text = Text1.Text
        AnchorProperties.Ase_Box.Text = Text2.Text
        ' For a J or L hook the bearing area in AnchorProperties is left as it was.
        If AnchorProperties.AnchorType_Combo.Text <> "J or L Hook" Then
            AnchorProperties.Abrg_Box.Text = Text5.Text
        End If
        Form1.Enabled = True
        Me.Close()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        ' Maps each fraction label to inches, e.g. "1-3/8" gives 1 + 3/8 = 1.375. Text that
        ' matches no label leaves D unchanged.
        If Combo1.Text = "1/4" Then D = 0.25
        If Combo1.Text = "5/16" Then D = 0.3125
        If Combo1.Text = "3/8" Then D = 0.375
        If Combo1.Text = "7/16" Then D = 0.4375
        If Combo1.Text = "1/2" Then D = 0.5
        If Combo1.Text = "9/16" Then D = 0.5625
        If Combo1.Text = "5/8" Then D = 0.625
        If Combo1.Text = "3/4" Then D = 0.75
        If Combo1.Text = "7/8" Then D = 0.875
        If Combo1.Text = "1" Then D = 1
        If Combo1.Text = "1-1/8" Then D = 1.125
        If Combo1.Text = "1-1/4" Then D = 1.25
        If Combo1.Text = "1-3/8" Then D = 1.375
        If Combo1.Text = "1-1/2" Then D = 1.5
        ' From 1-3/4 up, only coarse thread and non-square heads have table entries, so those
        ' choices are forced here before Calculate reads the tables.
        If Combo1.Text = "1-3/4" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 1.75
        End If
        If Combo1.Text = "2" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 2
        End If
        If Combo1.Text = "2-1/4" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 2.25
        End If
        If Combo1.Text = "2-1/2" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 2.5
        End If
        If Combo1.Text = "2-3/4" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 2.75
        End If
        If Combo1.Text = "3" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 3
        End If
        If Combo1.Text = "3-1/4" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 3.25
        End If
        If Combo1.Text = "3-1/2" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 3.5
        End If
        If Combo1.Text = "3-3/4" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 3.75
        End If
        If Combo1.Text = "4" Then
            Combo2.Text = "Coarse Thread"
            If Combo3.Text = "Square" Then Combo3.Text = "Hex"
            D = 4
        End If
        ' There is no Calculate call here. Writing Text1 raises Text1_TextChanged, which reads D
        ' back and recalculates whenever the text actually changes.
        Text1.Text = D
    End Sub

    Private Sub Combo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo2.SelectedIndexChanged
        ' D >= 1.75 covers every size above 1-1/2, the largest entry in the fine-thread table.
        If Combo2.Text = "Fine Thread" And D >= 1.75 Then
            MessageBox.Show("Fine-threaded bolts do not go beyond 1.5-in. diameter!")
            Combo2.Text = "Coarse Thread"
        End If
        Calculate()
    End Sub
    Private Sub Combo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo3.SelectedIndexChanged
        If Combo3.Text = "Square" Then
            PictureBox2.Visible = True
            PictureBox1.Visible = False
            ' The square-head table stops at 1-1/2, so larger diameters are switched back to Hex.
            If D >= 1.75 Then
                MessageBox.Show("Square-head bolts do not go beyond 1.5-in. diameter!")
                Combo3.Text = "Hex"
            End If
        End If
        ' This is a separate test rather than an Else, so that after the switch to Hex above, the
        ' hex picture is shown.
        If Combo3.Text <> "Square" Then
            PictureBox1.Visible = True
            PictureBox2.Visible = False
        End If
        Calculate()
    End Sub

    Sub Calculate()
        ' These guards stop the division by nt below and skip the work until all three inputs are
        ' non-zero.
        If D = 0 Then Exit Sub
        If nt = 0 Then Exit Sub
        If F = 0 Then Exit Sub

        ' indexthread is 1 only right after the user types in Text3 or Text4. The typed count is
        ' then kept instead of the table value, and the flag is cleared below so the next pass
        ' uses the table again.
        If indexthread <> 1 Then
            ' Combo1 text outside the table, or a series that is neither coarse nor fine, leaves
            ' nt at its last value.
            If Combo2.Text = "Coarse Thread" Then
                If Combo1.Text = "1/4" Then nt = 20
                If Combo1.Text = "5/16" Then nt = 18
                If Combo1.Text = "3/8" Then nt = 16
                If Combo1.Text = "7/16" Then nt = 14
                If Combo1.Text = "1/2" Then nt = 13
                If Combo1.Text = "9/16" Then nt = 12
                If Combo1.Text = "5/8" Then nt = 11
                If Combo1.Text = "3/4" Then nt = 10
                If Combo1.Text = "7/8" Then nt = 9
                If Combo1.Text = "1" Then nt = 8
                If Combo1.Text = "1-1/8" Then nt = 7
                If Combo1.Text = "1-1/4" Then nt = 7
                If Combo1.Text = "1-3/8" Then nt = 6
                If Combo1.Text = "1-1/2" Then nt = 6
                If Combo1.Text = "1-3/4" Then nt = 5
                If Combo1.Text = "2" Then nt = 4.5
                If Combo1.Text = "2-1/4" Then nt = 4.5
                If Combo1.Text = "2-1/2" Then nt = 4
                If Combo1.Text = "2-3/4" Then nt = 4
                If Combo1.Text = "3" Then nt = 4
                If Combo1.Text = "3-1/4" Then nt = 4
                If Combo1.Text = "3-1/2" Then nt = 4
                If Combo1.Text = "3-3/4" Then nt = 4
                If Combo1.Text = "4" Then nt = 4
            End If
            If Combo2.Text = "Fine Thread" Then
                If Combo1.Text = "1/4" Then nt = 28
                If Combo1.Text = "5/16" Then nt = 24
                If Combo1.Text = "3/8" Then nt = 24
                If Combo1.Text = "7/16" Then nt = 20
                If Combo1.Text = "1/2" Then nt = 20
                If Combo1.Text = "9/16" Then nt = 18
                If Combo1.Text = "5/8" Then nt = 18
                If Combo1.Text = "3/4" Then nt = 16
                If Combo1.Text = "7/8" Then nt = 14
                If Combo1.Text = "1" Then nt = 12
                If Combo1.Text = "1-1/8" Then nt = 12
                If Combo1.Text = "1-1/4" Then nt = 12
                If Combo1.Text = "1-3/8" Then nt = 12
                If Combo1.Text = "1-1/2" Then nt = 12
            End If

            ' Writing Text3 can raise Text3_TextChanged, which sets both flags and runs a nested
            ' Calculate. That nested pass skips both tables and clears both flags, so this outer
            ' pass still looks up F below.
            Text3.Text = nt
        End If
        indexthread = 0

        If AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Then
            ' Uses the full shank area π/4·D². For example, D = 0.5 gives 0.196.
            Area = 0.7854 * D ^ 2
        Else
            ' Subtracts a thread allowance based on the pitch 1/nt. For 1/2 coarse, nt = 13: 0.5 −
            ' 0.9743/13 = 0.42505, squared is 0.18067, and times 0.7854 this gives 0.142.
            Area = 0.7854 * (D - 0.9743 / nt) ^ 2
        End If
        ' Always shows three decimals, with at least one digit before the point.
        Text2.Text = Format$(Area, "##0.000")

        ' indexF works like indexthread. A head size typed into Text4 survives one pass, also
        ' when the user types in Text3.
        If indexF <> 1 Then
            ' A shape with no table, or a size missing from the chosen table, leaves F at its last
            ' value.
            If Combo3.Text = "Hex" Then
                If Combo1.Text = "1/4" Then F = 0.425
                If Combo1.Text = "5/16" Then F = 0.484
                If Combo1.Text = "3/8" Then F = 0.544
                If Combo1.Text = "7/16" Then F = 0.603
                If Combo1.Text = "1/2" Then F = 0.725
                If Combo1.Text = "9/16" Then F = 0.8
                If Combo1.Text = "5/8" Then F = 0.906
                If Combo1.Text = "3/4" Then F = 1.088
                If Combo1.Text = "7/8" Then F = 1.269
                If Combo1.Text = "1" Then F = 1.45
                If Combo1.Text = "1-1/8" Then F = 1.631
                If Combo1.Text = "1-1/4" Then F = 1.812
                If Combo1.Text = "1-3/8" Then F = 1.994
                If Combo1.Text = "1-1/2" Then F = 2.175
                If Combo1.Text = "1-3/4" Then F = 2.538
                If Combo1.Text = "2" Then F = 2.9
                If Combo1.Text = "2-1/4" Then F = 3.262
                If Combo1.Text = "2-1/2" Then F = 3.625
                If Combo1.Text = "2-3/4" Then F = 3.988
                If Combo1.Text = "3" Then F = 4.35
                If Combo1.Text = "3-1/4" Then F = 4.712
                If Combo1.Text = "3-1/2" Then F = 5.075
                If Combo1.Text = "3-3/4" Then F = 5.437
                If Combo1.Text = "4" Then F = 5.8
            End If
            If Combo3.Text = "Heavy Hex" Then
                If Combo1.Text = "1/4" Then F = 0.488
                If Combo1.Text = "5/16" Then F = 0.546
                If Combo1.Text = "3/8" Then F = 0.669
                If Combo1.Text = "7/16" Then F = 0.728
                If Combo1.Text = "1/2" Then F = 0.85
                If Combo1.Text = "9/16" Then F = 0.909
                If Combo1.Text = "5/8" Then F = 1.031
                If Combo1.Text = "3/4" Then F = 1.212
                If Combo1.Text = "7/8" Then F = 1.394
                If Combo1.Text = "1" Then F = 1.575
                If Combo1.Text = "1-1/8" Then F = 1.756
                If Combo1.Text = "1-1/4" Then F = 1.938
                If Combo1.Text = "1-3/8" Then F = 2.119
                If Combo1.Text = "1-1/2" Then F = 2.3
                If Combo1.Text = "1-3/4" Then F = 2.662
                If Combo1.Text = "2" Then F = 3.025
                If Combo1.Text = "2-1/4" Then F = 3.388
                If Combo1.Text = "2-1/2" Then F = 3.75
                If Combo1.Text = "2-3/4" Then F = 4.112
                If Combo1.Text = "3" Then F = 4.475
                If Combo1.Text = "3-1/4" Then F = 4.838
                If Combo1.Text = "3-1/2" Then F = 5.2
                If Combo1.Text = "3-3/4" Then F = 5.562
                If Combo1.Text = "4" Then F = 5.925
            End If
            If Combo3.Text = "Square" Then
                If Combo1.Text = "1/4" Then F = 0.362
                If Combo1.Text = "5/16" Then F = 0.484
                If Combo1.Text = "3/8" Then F = 0.544
                If Combo1.Text = "7/16" Then F = 0.603
                If Combo1.Text = "1/2" Then F = 0.725
                If Combo1.Text = "9/16" Then F = 0.8
                If Combo1.Text = "5/8" Then F = 0.906
                If Combo1.Text = "3/4" Then F = 1.088
                If Combo1.Text = "7/8" Then F = 1.269
                If Combo1.Text = "1" Then F = 1.45
                If Combo1.Text = "1-1/8" Then F = 1.631
                If Combo1.Text = "1-1/4" Then F = 1.812
                If Combo1.Text = "1-3/8" Then F = 1.994
                If Combo1.Text = "1-1/2" Then F = 2.175
            End If
            ' Like Text3 above, this write can start a nested pass through Text4_TextChanged. That
            ' pass keeps F as written and clears both flags before this pass works out the bearing
            ' area.
            Text4.Text = F
        End If
        indexF = 0

        ' 0.866·F² is the area of a hexagon measured F across flats, and 0.7854·D² is the shank
        ' circle. For 1/2 hex: 0.866 × 0.725² = 0.45519, minus 0.19635, gives 0.259.
        If Combo3.Text <> "Square" Then Bearing = 0.866 * F ^ 2 - 0.7854 * D ^ 2
        ' A square head of width F covers F², less the same shank circle.
        If Combo3.Text = "Square" Then Bearing = (F ^ 2 - 0.7854 * D ^ 2)
        Text5.Text = Format$(Bearing, "##0.000")
    End Sub

    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged
        ' A diameter typed here does not change Combo1, so Calculate still looks up nt and F by
        ' the current Combo1 text.
        D = Val(Text1.Text)
        Calculate()
    End Sub

    Private Sub Text3_TextChanged(sender As Object, e As EventArgs) Handles Text3.TextChanged
        nt = Val(Text3.Text)
        ' Setting both flags keeps the typed thread count and also the head width already held in
        ' F for this pass.
        indexthread = 1
        indexF = 1
        Calculate()
    End Sub

    Private Sub Text4_TextChanged(sender As Object, e As EventArgs) Handles Text4.TextChanged
        F = Val(Text4.Text)
        ' indexthread is set too, so the thread count is not reset from the table while the user
        ' edits the head width.
        indexF = 1
        indexthread = 1
        Calculate()
    End Sub
End Class
