Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub AnalysisToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisToolStripButton.Click
        ' A new run from the Run button lists its rows afresh.
        WriteOutput = 0
        panelclearindex = 0
        RunAnalysis(sender, e)
    End Sub

    ''' <summary>
    ''' Reads every input, checks the anchor group once for a cast-in type or once per selected
    ''' AnchorList product, lists a result row per check and shows the results. Called with
    ''' WriteOutput = 1 (the report buttons), it also writes both reports.
    ''' </summary>
    Public Sub RunAnalysis(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If run_ok = False Then
            MessageBox.Show("A valid license is required to run the analysis.", "License")
            Exit Sub
        End If
        Dim report As Boolean = (WriteOutput = 1)
        Dim items As New List(Of Integer)
        Select Case AnchorProperties.AnchorType_Combo.Text
            Case "Headed Stud" : indexb = 1
            Case "Headed Bolt" : indexb = 2
            Case "J or L Hook" : indexb = 3
            Case "Adhesive" : indexb = 4
            Case "Undercut" : indexb = 5
            Case "Expansion" : indexb = 6
            Case "Screw" : indexb = 7
        End Select
        If indexb > 3 Then
            For Each i As Integer In AnchorProperties.AnchorList.SelectedIndices
                items.Add(i)
            Next
        Else
            items.Add(0)
        End If
        If panelclearindex = 0 Then
            For Each c As Control In ResultPanel.QresultMain_Panel.Controls.OfType(Of Control)().Where(Function(x) TypeOf x Is Label Or TypeOf x Is Button).ToList()
                c.Dispose()
            Next
            ' Shown before rows are added, so the scaling of its first showing leaves them in place.
            ResultPanel.Show()
            resultRowTop = 0
        End If

        For Each item As Integer In items
            ' hef and the steel come from the dialog for cast-in and adhesive anchors; the other
            ' post-installed products bring their own.
            H = Val(AnchorProperties.hef_Box.Text)
            Futa = Val(AnchorProperties.futa_Box.Text)
            Fy = Val(AnchorProperties.fy_Box.Text)
            If indexb > 3 Then
                AnchorProperties.LoadProduct(item)
            Else
                company = AnchorProperties.AnchorType_Combo.Text
                family = AnchorProperties.SteelType_Combo.Text
                D = Val(AnchorProperties.da_Box.Text)
                Ase = Val(AnchorProperties.Ase_Box.Text)
                Abrg = Val(AnchorProperties.Abrg_Box.Text)
                Eh = Abrg
            End If
            ReadInputs()
            WriteOutput = 0
            If Not CheckAnchors() Then Exit For
            If report Then
                WriteOutput = 1
                Output.NewReports()
                CheckAnchors()
                Output.SaveReports()
            End If
            ' Rows are listed on a new run only; a label or report button keeps them.
            If panelclearindex = 0 Then AddResultRow(If(indexb = 4, item, item + 1))
        Next
        WriteOutput = 0
        If CompAbort = False Then
            SummaryResults.strengthbox.Invalidate()
            ResultModeToolStripButton.Enabled = True
            ResultModeToolStripButton_Click(sender, e)
            ' Hidden first so that a viewer still open from an earlier report shows the new one.
            If report Then Output.Hide() : Output.Show()
        End If
        run_Done = False
        simprun_Done = False
    End Sub

    ''' <summary>
    ''' Copies the arrangement, concrete, load and code inputs into the globals the checks read
    ''' (in, psi, kips, kip-in), with the strength reduction factors and section labels.
    ''' </summary>
    Private Sub ReadInputs()
        ' The plate's right and bottom offsets follow from the left and top ones, as drawn.
        PLCRIGHT = 0
        PLCBOTTOM = 0
        initial_image()
        arrtype = Grid_Combo.Text
        N = Val(AnchorNo_Box.Text)
        NROW = NROW1
        NCOL = NCOL1
        SX = SCOL1
        SY = SROW1
        CXLEFT = LTCA1
        CXRIGHT = RTCA1
        CYTOP = TPCA1
        CYBOTTOM = BMCA1
        Hc = Val(Hc_Box.Text)
        PLX = P_LX0
        PLY = P_LY0
        PLCLEFT = PCLT0
        PLCTOP = PCTP0
        PLCRIGHT = PCRT0
        PLCBOTTOM = PCBM0
        PRECCX = Val(ex_Box.Text)
        PRECCY = Val(ey_Box.Text)

        Fc = Val(MaterialProperties.fc_Box.Text)
        epsc0 = Val(MaterialProperties.epsilon0_Box.Text)
        epscu = Val(MaterialProperties.epsilonu_Box.Text)
        code = CodePreferences.Code_Combo.Text
        LC = CodePreferences.LC_Combo.Text
        SDCat = CodePreferences.SDC_Combo.Text
        Dim old As Boolean = (code = "ACI 318-05" Or code = "ACI 318-08")
        ' Lightweight concrete: lambda, then lambda_a for the anchor type from ACI 318-11 on.
        Select Case MaterialProperties.ConType_Combo.Text
            Case "Sand-Light-Wt" : lamb = 0.85
            Case "All-Light-Wt" : lamb = 0.75
            Case Else : lamb = 1.0
        End Select
        lamba = lamb
        lambabond = lamb
        If Not old And lamb < 1 Then
            If indexb = 4 Or indexb > 5 Then lamba = 0.8 * lamb
            lambabond = 0.6 * lamb
        End If
        lamb_pullout = lamba

        Nutot = Val(Loads.Nu_Box.Text)
        Muxtot = Val(Loads.Mux_Box.Text)
        Muytot = Val(Loads.Muy_Box.Text)
        Vuxtot = Val(Loads.Vux_Box.Text)
        Vuytot = Val(Loads.Vuy_Box.Text)
        Tutot = Val(Loads.Muz_Box.Text)
        Nuseism = Val(Loads.Nuseis_force_Box.Text)
        Muxseism = Val(Loads.Muxseis_force_Box.Text)
        Muyseism = Val(Loads.Muyseis_force_Box.Text)
        Vuxseism = Val(Loads.Vuxseis_force_Box.Text)
        Vuyseism = Val(Loads.Vuyseis_force_Box.Text)
        Tuseism = Val(Loads.Muzseis_force_Box.Text)
        Nusust = Val(Loads.Nus_Box.Text)

        ' ACI 318 strength reduction factors (D.4.4 / 17.3.3 / 17.5.3, Appendix C: D.4.5).
        Dim c As Integer = If(LC = "ACI 318 Appendix C", 1, 0)
        Dim duct As Boolean = (indexsteel = 1)
        PHIst = If(c = 0, If(duct, 0.75, 0.65), If(duct, 0.8, 0.7))
        PHIsv = If(c = 0, If(duct, 0.65, 0.6), If(duct, 0.75, 0.65))
        PHIcv = If(c = 0, If(MaterialProperties.Shear_Combo.Text = "Yes", 0.75, 0.7), If(MaterialProperties.Shear_Combo.Text = "Yes", 0.85, 0.75))
        PHIcvp = If(c = 0, 0.7, 0.75)
        ' Tension on concrete: Condition B, or A with supplementary reinforcement; pullout
        ' (PHIctp) always B. Post-installed anchors by their category.
        Dim tB As Double
        If indexb <= 3 Then
            tB = If(c = 0, 0.7, 0.75)
        Else
            tB = {0.65, 0.55, 0.45}(Val(category) - 1) + 0.1 * c
        End If
        Dim tA As Double = If(indexb <= 3, If(c = 0, 0.75, 0.85), tB + 0.1)
        PHIct = If(MaterialProperties.Tension_Combo.Text = "Yes", tA, tB)
        PHIctp = tB

        Select Case code
            Case "ACI 318-14"
                secD529 = "17.4.2.9" : secD3342 = "17.2.3.4.2" : secD3343a = "17.2.3.4.3(a)"
                secD3343a3a6 = "17.2.3.4.3(a)(vi)" : secD613 = "17.5.1.3"
            Case "ACI 318-19"
                secD529 = "17.5.2.1(a)" : secD3342 = "17.10.5.1" : secD3343a = "17.10.5.3(a)"
                secD3343a3a6 = "17.10.5.3(a)(vi)" : secD613 = "17.7.1.2.1"
            Case Else
                secD529 = "D.5.2.9" : secD3342 = "D.3.3.4.2" : secD3343a = "D.3.3.4.3(a)"
                secD3343a3a6 = "D.3.3.4.3(a)6" : secD613 = "D.6.1.3"
        End Select
    End Sub

    ''' <summary>
    ''' One pass of the checks in the order the modules need. Returns False when the plate
    ''' solution was aborted.
    ''' </summary>
    Private Function CheckAnchors() As Boolean
        Array.Clear(util_strength, 0, util_strength.Length)
        Array.Clear(util_xstrength, 0, util_xstrength.Length)
        Array.Clear(util_ystrength, 0, util_ystrength.Length)
        Array.Clear(util_duct, 0, util_duct.Length)
        Tsa = 0 : Tcb = 0 : Tsb = 0 : Tpn = 0 : Ta = 0 : Tbasus = 0
        VcbgX = 0 : VcbgY = 0 : Vsax = 0 : Vsay = 0 : Vcpx = 0 : Vcpy = 0
        tension = 0 : shearx = 0 : sheary = 0 : interaction = -1
        otension = 0
        CompAbort = False
        ' Pryout sets PHIseis to 1.0 for 318-11 on; every pass starts from the chosen value.
        PHIseis = If(SDCat = "C or higher", 0.75, 1.0)
        iftension = (Nutot > 0 Or Muxtot <> 0 Or Muytot <> 0)
        ifshearx = (Vuxtot <> 0 Or (Tutot <> 0 And N > 1))
        ifsheary = (Vuytot <> 0 Or (Tutot <> 0 And N > 1))

        TestingIteration_2()
        If CompAbort Then Return False
        ' With no anchor in tension after the plate solution there is nothing to check in tension.
        If NinT = 0 Then iftension = False

        If iftension Then
            SteelTension()
            Tbreakout()
            sidefaceBNew()
            If indexb = 4 Then
                Tbond()
            Else
                Tpullout()
            End If
        End If
        If ifshearx Or ifsheary Then
            ConcShNew.ShearBreakout()
            SteelShear()
            Pryout()
        End If
        Check_Strength()
        If SDCat = "C or higher" Then
            If code = "ACI 318-05" Or code = "ACI 318-08" Then
                Check_Ductility()
            Else
                Check_Ductility_11()
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Adds one row of white labels (company, family, D, hef, ratios, N/A where a ratio does not
    ''' apply) and the detailed and simplified report buttons. Tag is the list index as lbl_Click
    ''' and btn_Click read it.
    ''' </summary>
    Private Sub AddResultRow(ByVal tagvalue As Integer)
        Dim texts() As String = {company, family, Format(D, "0.000"), Format(H, "0.00"),
            If(iftension, Format(T_ratio, "0.00"), "N/A"), If(ifshearx, Format(Vx_ratio, "0.00"), "N/A"),
            If(ifsheary, Format(Vy_ratio, "0.00"), "N/A"), If(interaction = -1, "N/A", Format(interaction, "0.00"))}
        ' Each column starts where ResultPanel's header draws its heading.
        Dim heads() As String = {"Manufacturer", "Family", "D, in", "Hef, in", "T Ratio", "Vx Ratio", "Vy Ratio", "Interaction", "Report"}
        Dim gaps() As Integer = {7, 17, 20, 13, 10, 10, 8, 7, 13}
        Dim xs(8) As Integer, prefix As String = ""
        Dim sf As New StringFormat(StringFormat.GenericDefault)
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        Using g As Graphics = ResultPanel.QresultTop_Panel.CreateGraphics(), fo As New Font("Segoe UI", 9, FontStyle.Bold)
            For k As Integer = 0 To 8
                prefix = prefix & Space(gaps(k))
                xs(k) = g.MeasureString(prefix, fo, New PointF(0, 0), sf).Width
                prefix = prefix & heads(k)
            Next
        End Using
        Dim y As Integer = resultRowTop + ResultPanel.QresultMain_Panel.AutoScrollPosition.Y
        For k As Integer = 0 To texts.Length - 1
            Dim lbl As New Label()
            lbl.Text = texts(k)
            lbl.BackColor = Color.White
            lbl.Tag = tagvalue
            lbl.AutoSize = False
            lbl.Width = xs(k + 1) - xs(k) - 4
            lbl.Location = New Point(xs(k), y)
            AddHandler lbl.Click, AddressOf lbl_Click
            ResultPanel.QresultMain_Panel.Controls.Add(lbl)
        Next
        Dim x As Integer = xs(8)
        For k As Integer = 0 To 1
            btn = New Button()
            btn.Text = If(k = 0, "Detailed", "Simple")
            btn.Tag = tagvalue
            btn.AutoSize = True
            btn.Location = New Point(x, y)
            If k = 0 Then
                AddHandler btn.Click, AddressOf btn_Click
            Else
                AddHandler btn.Click, AddressOf simpbtn_click
            End If
            ResultPanel.QresultMain_Panel.Controls.Add(btn)
            x = x + btn.Width + 4
        Next
        resultRowTop = resultRowTop + btn.Height + 4
    End Sub
End Class
