''' <summary>
''' Reads and writes a project as a plain-text file of fixed-column lines, moving values between
''' that file and the project's forms and shared variables. filesave writes each line as a
''' four-character key, a label, and then the value starting at column 40. openfile reads the file
''' back one line at a time and dispatches on the key. It takes the value with Mid from column 40,
''' so the two methods must agree on the key set, the column and the order of lines. Several keys
''' read correctly only after an earlier key in the same file has set shared state such as ifplate,
''' the anchor type or AncPropSave. The file path comes from the shared filepath variable and is not
''' passed in.
''' </summary>
Module PublicFunctions

    Public Sub openfile(ByVal i As Integer)

        Dim linedata As String, key As String, Steel1 As String
        Dim anchorcount As Integer


        ' FileOpen sits above the On Error line, so a missing or locked file raises its error
        ' straight to the caller without passing through LoadFailed.
        FileOpen(3, filepath, OpenMode.Input)
        ' A line that fails to load closes file number 3 at LoadFailed and passes its error on.
        On Error GoTo LoadFailed

        ' Lines are handled in file order, and several branches depend on state left by earlier
        ' lines. Blank and section-heading lines yield keys that match nothing, so they pass
        ' through with no effect.
        While EOF(3) = False

            linedata = LineInput(3)
            ' Values start at column 40 because filesave writes them with TAB(40). A line shorter
            ' than 40 characters gives an empty value, and Val of that is 0, which the "<> 0"
            ' guards below treat as absent.
            key = Mid(linedata, 1, 4) ' grab first 4 characters as the key

            ' The header fields go into shared variables first. The boxes are then refilled from
            ' those variables on every line, so they end up showing whatever header values have
            ' been read so far.
            If key = "PREP" Then prep9 = Mid(linedata, 40, 75)
            If key = "PHNE" Then phn9 = Mid(linedata, 40, 65)
            If key = "MAIL" Then email9 = Mid(linedata, 40, 75)
            If key = "PROJ" Then pro9 = Mid(linedata, 40, 75)
            If key = "COMP" Then comp9 = Mid(linedata, 40, 75)
            ProjectInformation.Prepared_Box.Text = prep9
            ProjectInformation.Phone_Box.Text = phn9
            ProjectInformation.Email_Box.Text = email9
            ProjectInformation.ProjectTitle_Box.Text = pro9
            ProjectInformation.Company_Box.Text = comp9

            ' Text values such as this one are copied verbatim, with no numeric check.
            If key = "ARTY" Then Form1.Grid_Combo.Text = Mid(linedata, 40, 60)

            ' The anchor count is remembered only from a nonzero value. It stays at 0 when NACH is
            ' missing or zero, and the free-version checks on NROW and NCOL below then let those
            ' values through.
            If key = "NACH" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then
                    Form1.AnchorNo_Box.Text = Val(Mid(linedata, 40, 60))
                    anchorcount = CInt(Val(Form1.AnchorNo_Box.Text))
                End If
                ' Under the free-version title, a count above 4 clears the box, warns, closes the
                ' file and leaves at once. Every line after NACH is then ignored and SaveAndClose
                ' is not reached.
                If Title = "Quick Anchor v3 Free Edition" Then
                    If anchorcount > 4 Then
                        Form1.AnchorNo_Box.Text = ""
                        MsgBox("Maximum number of anchors allowed in this free version is 4")
                        FileClose(3)
                        Exit Sub
                    End If
                End If
            End If
            ' For numeric keys like this one, Val reads the leading number and ignores trailing
            ' text, so "3" or "3 rows" both give 3. A zero or blank value leaves the box as it
            ' was.
            If key = "NROW" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then
                    If Title <> "Quick Anchor v3 Free Edition" Then
                        Form1.Row_Box.Text = Val(Mid(linedata, 40, 60))
                    End If
                    If Title = "Quick Anchor v3 Free Edition" Then
                        If anchorcount <= 4 Then Form1.Row_Box.Text = Val(Mid(linedata, 40, 60))
                    End If
                End If
            End If
            If key = "NCOL" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then
                    If Title <> "Quick Anchor v3 Free Edition" Then
                        Form1.Column_Box.Text = Val(Mid(linedata, 40, 60))
                    End If
                    If Title = "Quick Anchor v3 Free Edition" Then
                        If anchorcount <= 4 Then Form1.Column_Box.Text = Val(Mid(linedata, 40, 60))
                    End If
                End If
            End If
            ' Spacings and edge distances follow the same pattern: a nonzero value overwrites the
            ' box, and zero keeps the current entry.
            If key = "SCOL" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.Sx_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            If key = "SROW" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.Sy_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            If key = "RTCA" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.CR_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            If key = "LTCA" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.CL_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            If key = "TPCA" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.CT_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            If key = "BMCA" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.CB_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            ' ifplate is shared and is tested on every line, not only on the IFPL line. The plate
            ' keys are accepted only when IFPL came earlier with "Yes", which matches the order
            ' filesave writes. Lines before IFPL set the checkbox from whatever ifplate held
            ' before the load began.
            If key = "IFPL" Then ifplate = Mid(linedata, 40, 60)
            ' PLCR and PLCB are accepted but not read, and filesave does not write them.
            If ifplate = "Yes" Then
                Form1.BasePlate_CheckBox.Checked = True
                If key = "PLLX" Then
                    If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.Lpx_Box.Text = Val(Mid(linedata, 40, 60))
                End If
                If key = "PLLY" Then
                    If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.Lpy_Box.Text = Val(Mid(linedata, 40, 60))
                End If
                If key = "PLCL" Then
                    If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.CpL_Box.Text = Val(Mid(linedata, 40, 60))
                End If
                If key = "PLCR" Then
                    'its automatic
                End If
                If key = "PLCT" Then
                    If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.CpT_Box.Text = Val(Mid(linedata, 40, 60))
                End If

                If key = "PLCB" Then
                    'its automatic
                End If
            Else
                Form1.BasePlate_CheckBox.Checked = False
            End If

            ' Eccentricities have no zero guard, so a stored 0 does overwrite the box.
            If key = "PREX" Then Form1.ex_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "PREY" Then Form1.ey_Box.Text = Val(Mid(linedata, 40, 60))


            If key = "TACH" Then AnchorProperties.AnchorType_Combo.Text = Mid(linedata, 40, 60)
            If key = "TFIX" Then AnchorProperties.tfix_Box.Text = Mid(linedata, 40, 60)
            ' The material name is written to the combo under every title. Steel1 is only assigned
            ' a copy when the title is not the free version.
            If key = "MACH" Then
                AnchorProperties.SteelType_Combo.Text = Mid(linedata, 40, 60)
                If Title <> "Quick Anchor v3 Free Edition" Then
                    Steel1 = AnchorProperties.SteelType_Combo.Text
                End If
            End If
            ' Under the free-version title the ultimate strength from the file is skipped, so the
            ' box keeps its current value.
            If key = "FUTA" Then
                If Title <> "Quick Anchor v3 Free Edition" Then
                    AnchorProperties.futa_Box.Text = Val(Mid(linedata, 40, 60))
                End If
            End If
            If key = "FYTA" Then AnchorProperties.fy_Box.Text = Val(Mid(linedata, 40, 60))

            ' Only the exact strings "Yes" and "No" are accepted. They set indexsteel to 1 or 0
            ' along with the box, and any other value leaves both unchanged.
            If key = "DUCT" Then
                If Mid(linedata, 40, 60) = "Yes" Then
                    indexsteel = 1
                    AnchorProperties.Ductile_Box.Text = Mid(linedata, 40, 60)
                End If
                If Mid(linedata, 40, 60) = "No" Then
                    indexsteel = 0
                    AnchorProperties.Ductile_Box.Text = Mid(linedata, 40, 60)
                End If
            End If

            ' The shared D always takes the parsed value, even 0, while the box is updated only
            ' for nonzero values.
            If key = "DACH" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then AnchorProperties.da_Box.Text = Val(Mid(linedata, 40, 60))
                D = Val(Mid(linedata, 40, 60))
                ' Under the free-version title a diameter above 0.5 shows 0.5 in the box with a
                ' warning. For example, a stored 0.75 displays as 0.5, while D keeps 0.75.
                If Title = "Quick Anchor v3 Free Edition" And Val(Mid(linedata, 40, 60)) > 0.5 Then
                    AnchorProperties.da_Box.Text = "0.5"
                    MsgBox("Maximum diameter of anchors allowed in this free version is 0.5 inch")
                End If
            End If


            ' Ase and Abrg mirror the DACH pattern: the shared variable always takes the value,
            ' and the box takes it only when it is nonzero.
            If key = "AASE" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then AnchorProperties.Ase_Box.Text = Val(Mid(linedata, 40, 60))
                Ase = Val(Mid(linedata, 40, 60))
            End If
            If key = "ABRG" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then AnchorProperties.Abrg_Box.Text = Val(Mid(linedata, 40, 60))
                Abrg = Val(Mid(linedata, 40, 60))
            End If
            If key = "AHEF" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then AnchorProperties.hef_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            ' Under the free-version title the concrete strength box is never set from the file.
            ' Any value other than 4000 only triggers a warning.
            If key = "CNFC" Then
                If Title <> "Quick Anchor v3 Free Edition" Then
                    MaterialProperties.fc_Box.Text = Val(Mid(linedata, 40, 60))
                End If
                If Title = "Quick Anchor v3 Free Edition" Then
                    If Val(Mid(linedata, 40, 60)) <> 4000 Then MsgBox("Concrete strength of 4000 psi only allowed in this free version")
                End If
            End If
            If key = "CNEC" Then MaterialProperties.epsilon0_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "CNEU" Then MaterialProperties.epsilonu_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "CNHA" Then
                If Val(Mid(linedata, 40, 60)) <> 0 Then Form1.Hc_Box.Text = Val(Mid(linedata, 40, 60))
            End If
            If key = "CNWT" Then MaterialProperties.ConType_Combo.Text = Mid(linedata, 40, 60)
            If key = "CNCR" Then MaterialProperties.ConCrack_Combo.Text = Mid(linedata, 40, 60)
            If key = "SRTN" Then MaterialProperties.Tension_Combo.Text = Mid(linedata, 40, 60)
            ' Older files stored "Option 1/2/3" under this key. Each is converted into the
            ' matching edge-option check and a Yes or No combo value: "Option 1" gives EdgeOption1
            ' and "No", "Option 2" gives EdgeOption2 and "Yes". Once rewritten, the combo text no
            ' longer matches the later tests in this block.
            If key = "SRSH" Then
                MaterialProperties.Shear_Combo.Text = Mid(linedata, 40, 60)
                If MaterialProperties.Shear_Combo.Text = "Option 1" Then
                    MaterialProperties.EdgeOption1.Checked = True
                    MaterialProperties.Shear_Combo.Text = "No"
                End If
                If MaterialProperties.Shear_Combo.Text = "Option 2" Then
                    MaterialProperties.EdgeOption2.Checked = True
                    MaterialProperties.Shear_Combo.Text = "Yes"
                End If
                If MaterialProperties.Shear_Combo.Text = "Option 3" Then
                    MaterialProperties.EdgeOption3.Checked = True
                    MaterialProperties.Shear_Combo.Text = "Yes"
                End If
            End If
            ' A "True" value checks the option, but any other value leaves it as it was, so these
            ' keys never clear an option.
            If key = "SRE1" Then
                If Mid(linedata, 40, 60) = "True" Then MaterialProperties.EdgeOption1.Checked = True
            End If
            If key = "SRE2" Then
                If Mid(linedata, 40, 60) = "True" Then MaterialProperties.EdgeOption2.Checked = True
            End If
            If key = "SRE3" Then
                If Mid(linedata, 40, 60) = "True" Then MaterialProperties.EdgeOption3.Checked = True
            End If
            If key = "GRPD" Then MaterialProperties.Grout_Combo.Text = Mid(linedata, 40, 60)
            If key = "CODE" Then code = Mid(linedata, 40, 60)
            If key = "COMB" Then LC = Mid(linedata, 40, 60)

            If key = "SDCC" Then SDCat = Mid(linedata, 40, 60)
            ' The checkboxes are set to whether the value is exactly "Yes". filesave writes these
            ' keys only for headed bolts, headed studs and hooks, so for other anchor types the
            ' checkboxes keep their earlier state.
            If key = "WELD" Then CodePreferences.Weld_Checkbox.Checked = (Mid(linedata, 40, 60) = "Yes")
            If key = "D623" Then CodePreferences.Stmin_Checkbox.Checked = (Mid(linedata, 40, 60) = "Yes")
            ' The three combos are refilled from the shared variables on every line, so the last
            ' CODE, COMB and SDCC values read are the ones shown.
            CodePreferences.SDC_Combo.Text = SDCat
            CodePreferences.Code_Combo.Text = code
            CodePreferences.LC_Combo.Text = LC

            ' The key sets the flag to "Yes" and the value into Tcb529 and into the box filesave
            ' writes it from (whose TextChanged sets the flag again from the value).
            If key = "TCBD" Then
                D529 = "Yes"
                Tcb529 = Val(Mid(linedata, 40, 60))
                MaterialProperties.D529_Box.Text = Tcb529
            End If
            If key = "VCDX" Then
                D629x = "Yes"
                Vcb629x = Val(Mid(linedata, 40, 60))
                MaterialProperties.D629x_Box.Text = Vcb629x
            End If
            If key = "VCDY" Then
                D629y = "Yes"
                Vcb629y = Val(Mid(linedata, 40, 60))
                MaterialProperties.D629y_Box.Text = Vcb629y
            End If

            ' Load values are copied through Val with no zero guard, so a 0 in the file sets the
            ' box to 0. A load key missing from the file leaves its box unchanged.
            If key = "NUTL" Then Loads.Nu_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "NUSR" Then Loads.Nuseis_force_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "NUSU" Then Loads.Nus_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MXTL" Then Loads.Mux_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MXSR" Then Loads.Muxseis_force_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MXSU" Then Loads.Muxs_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MYTL" Then Loads.Muy_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MYSR" Then Loads.Muyseis_force_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MYSU" Then Loads.Muys_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "VXTL" Then Loads.Vux_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "VXSR" Then Loads.Vuxseis_force_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "VYTL" Then Loads.Vuy_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "VYSR" Then Loads.Vuyseis_force_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MZTL" Then Loads.Muz_Box.Text = Val(Mid(linedata, 40, 60))
            If key = "MZSR" Then Loads.Muzseis_force_Box.Text = Val(Mid(linedata, 40, 60))

            ' Outside the free-version title, the four attachment and overstrength boxes are
            ' enabled on every line and filled from their keys. Under that title they are neither
            ' enabled nor read, though filesave still writes them.
            If Title <> "Quick Anchor v3 Free Edition" Then
                CodePreferences.Tension_Box.Enabled = True
                CodePreferences.ShearX_Box.Enabled = True
                CodePreferences.ShearY_Box.Enabled = True
                CodePreferences.Overstrength_Box.Enabled = True

                If key = "NUAT" Then CodePreferences.Tension_Box.Text = Val(Mid(linedata, 40, 60))
                If key = "VXAT" Then CodePreferences.ShearX_Box.Text = Val(Mid(linedata, 40, 60))
                If key = "VYAT" Then CodePreferences.ShearY_Box.Text = Val(Mid(linedata, 40, 60))
                If key = "STOV" Then CodePreferences.Overstrength_Box.Text = Val(Mid(linedata, 40, 60))
            End If

            ' These parameters are read only once the anchor type combo already shows one of the
            ' four listed types, which depends on the TACH line appearing earlier in the file.
            If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Or AnchorProperties.AnchorType_Combo.Text = "Undercut" Or AnchorProperties.AnchorType_Combo.Text = "Expansion" Or AnchorProperties.AnchorType_Combo.Text = "Screw" Then
                If key = "PCAT" Then category = Mid(linedata, 40, 60)
                If key = "PKCP" Then kcp = Val(Mid(linedata, 40, 60))
                If key = "PCHI" Then CHIcnp = Val(Mid(linedata, 40, 60))
                If key = "PCAC" Then cac = Val(Mid(linedata, 40, 60))
                If key = "PNPP" Then Tpp = Val(Mid(linedata, 40, 60))
                If key = "PVSA" Then Vsap = Val(Mid(linedata, 40, 60))
                If key = "PLAM" Then lambap = Val(Mid(linedata, 40, 60))
                If key = "PCB1" Then PostCr = Mid(linedata, 40, 60)
                If key = "PCB2" Then PostTr = Mid(linedata, 40, 60)
                ' Under the free-version title the stored bond category is replaced with 1
                ' whatever the file holds.
                If key = "PBND" Then
                    bondcat = Mid(linedata, 40, 60)
                    If Title = "Quick Anchor v3 Free Edition" Then bondcat = 1
                End If
                If Title <> "Quick Anchor v3 Free Edition" Then
                    If key = "PUNC" Then tuncrp = Mid(linedata, 40, 60)
                    If key = "PCRA" Then tcrp = Mid(linedata, 40, 60)
                End If
            End If

            ' CBool turns the "True" or "False" text into a Boolean. Text that cannot convert
            ' raises an error, which is handled at LoadFailed.
            If key = "SPT1" Then Splitting.Option1.Checked = CBool(Mid(linedata, 40, 60))
            If key = "SPT2" Then Splitting.Option2.Checked = CBool(Mid(linedata, 40, 60))
            If key = "SPT3" Then Splitting.Option3.Checked = CBool(Mid(linedata, 40, 60))
            If key = "SPT4" Then Splitting.Option4.Checked = CBool(Mid(linedata, 40, 60))
            If key = "SPT5" Then Splitting.Option5.Checked = CBool(Mid(linedata, 40, 60))
            ' SPT6 is the last splitting key filesave writes, so the splitting form's button
            ' handler runs only after all six options are loaded.
            If key = "SPT6" Then
                Splitting.Option6.Checked = CBool(Mid(linedata, 40, 60))
                Splitting.Button1_Click(Form1, System.EventArgs.Empty)
            End If
            ' AN00 resets AncPropSave to exactly 16 entries (indices 0 to 15) while keeping their
            ' values. Any longer tail left from earlier work is dropped so the AN16+ lines can
            ' rebuild it.
            If key = "AN00" = True Then
                ReDim Preserve AncPropSave(15)
                AncPropSave(0) = Mid(linedata, 40, 60)
            End If
            If key = "AN01" = True Then AncPropSave(1) = Mid(linedata, 40, 60)
            If key = "AN02" = True Then AncPropSave(2) = Mid(linedata, 40, 60)
            If key = "AN03" = True Then AncPropSave(3) = Mid(linedata, 40, 60)
            If key = "AN04" = True Then AncPropSave(4) = Mid(linedata, 40, 60)
            If key = "AN05" = True Then AncPropSave(5) = Mid(linedata, 40, 60)
            If key = "AN06" = True Then AncPropSave(6) = Mid(linedata, 40, 60)
            If key = "AN07" = True Then AncPropSave(7) = Mid(linedata, 40, 60)
            If key = "AN08" = True Then AncPropSave(8) = Mid(linedata, 40, 60)
            If key = "AN09" = True Then AncPropSave(9) = Mid(linedata, 40, 60)
            If key = "AN10" = True Then AncPropSave(10) = Mid(linedata, 40, 60)
            If key = "AN11" = True Then AncPropSave(11) = Mid(linedata, 40, 60)
            If key = "AN12" = True Then AncPropSave(12) = Mid(linedata, 40, 60)
            If key = "AN13" = True Then AncPropSave(13) = Mid(linedata, 40, 60)
            If key = "AN14" = True Then AncPropSave(14) = Mid(linedata, 40, 60)
            ' After the sixteenth saved property is read, the anchor-type change handler is called
            ' so the anchor form can apply the restored values.
            If key = "AN15" = True Then
                AncPropSave(15) = Mid(linedata, 40, 60)
                AnchorProperties.AnchorType_Combo_SelectedIndexChanged(1, New System.EventArgs())

            End If
            ' The extra indices grow the array one slot at a time. For example, with 16 entries
            ' the loop tests AN16 and AN17; an AN16 line grows the array to 17 entries and stores
            ' value 16. Because the bound is fixed when the loop starts, lines must arrive in
            ' index order.
            For j As Integer = 16 To AncPropSave.Length + 1
                If key = "AN" & j = True Then
                    ReDim Preserve AncPropSave(AncPropSave.Length)
                    AncPropSave(j) = Mid(linedata, 40, 60)
                End If
            Next
        End While

        ' After every line has been read, the anchor form is told to save its state and close.
        AnchorProperties.SaveAndClose()

        ' FileClose with no arguments closes every file opened with FileOpen, including file 3.
        FileClose()

        Exit Sub
' File 3 is closed before the error is thrown again, so a failed load does not leave the file open
' for the next attempt.
LoadFailed:
        FileClose(3)
        Throw Err.GetException()
    End Sub

    Public Sub filesave(ByVal i As Integer)

        ' Every open file is closed first so the output handle i can be opened. Opening for Output
        ' replaces any existing file at filepath.
        FileClose()
        FileOpen(i, filepath, OpenMode.Output)
        ' The bearing-area label depends on the anchor type. For Adhesive it is empty, and the
        ' ABRG line is then left out entirely.
        abrgLabel = "Anchor Head Bearing Area = "
        If AnchorProperties.AnchorType_Combo.Text = "J or L Hook" Then abrgLabel = "Bearing Length of Hook = "
        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then abrgLabel = ""

        ' The yield strength is written only when the steel type is "OTHER". For any listed steel,
        ' yieldText is emptied and no FYTA line appears.
        yieldText = AnchorProperties.fy_Box.Text
        If AnchorProperties.SteelType_Combo.Text <> "OTHER" Then
            yieldText = ""
        End If

        ' Each line is the key, a label, then TAB(40) before the value, so the value starts at
        ' column 40 where openfile reads it. Key and label together must stay under 39 characters.
        PrintLine(i, "PREP.  Prepared by: ", TAB(40), prep9)
        PrintLine(i, "PHNE.  Phone: ", TAB(40), phn9)
        PrintLine(i, "MAIL.  Email: ", TAB(40), email9)
        PrintLine(i, "PROJ.  Project: ", TAB(40), pro9)
        PrintLine(i, "COMP.  Company: ", TAB(40), comp9)

        PrintLine(i, "")

        PrintLine(i, "-- ANCHOR ARRANGEMENT --")
        ' Form values are written as the text shown in each box, not as numbers, so openfile reads
        ' back exactly what was displayed.
        PrintLine(i, "ARTY.  Type of Arrangement = ", TAB(40), Form1.Grid_Combo.Text)
        PrintLine(i, "NACH.  Number of Anchors = ", TAB(40), Form1.AnchorNo_Box.Text)
        PrintLine(i, "NROW.  Number of Rows = ", TAB(40), Form1.Row_Box.Text)
        PrintLine(i, "NCOL.  Number of Columnns = ", TAB(40), Form1.Column_Box.Text)
        PrintLine(i, "SCOL.  Column Spacing = ", TAB(40), Form1.Sx_Box.Text)
        PrintLine(i, "SROW.  Row Spacing = ", TAB(40), Form1.Sy_Box.Text)

        PrintLine(i, "RTCA.  Right Edge Distance = ", TAB(40), Form1.CR_Box.Text)
        PrintLine(i, "LTCA.  Left Edge Distance = ", TAB(40), Form1.CL_Box.Text)
        PrintLine(i, "TPCA.  Top Edge Distance = ", TAB(40), Form1.CT_Box.Text)
        PrintLine(i, "BMCA.  Bottom Edge Distance = ", TAB(40), Form1.CB_Box.Text)
        PrintLine(i, "")
        PrintLine(i, "-- BASE PLATE PROPERTIES --")
        PrintLine(i, "IFPL.  Base Plate ?? = ", TAB(40), ifplate)
        ' The plate lines are written only when ifplate is "Yes", the same condition openfile uses
        ' to read them back.
        If ifplate = "Yes" Then
            PrintLine(i, "PLLX.  Base Plate Lx = ", TAB(40), Form1.Lpx_Box.Text)
            PrintLine(i, "PLLY.  Base Plate Ly = ", TAB(40), Form1.Lpy_Box.Text)
            PrintLine(i, "PLCL.  Base Plate CL = ", TAB(40), Form1.CpL_Box.Text)
            PrintLine(i, "PLCT.  Base Plate CT = ", TAB(40), Form1.CpT_Box.Text)

        End If
        PrintLine(i, "")
        PrintLine(i, "-- PROFILE ECCENTRICITIES --")
        PrintLine(i, "PREX.  Profile X-eccentrity = ", TAB(40), Form1.ex_Box.Text)
        PrintLine(i, "PREY.  Profile Y-eccentrity = ", TAB(40), Form1.ey_Box.Text)
        PrintLine(i, "")
        PrintLine(i, "-- ANCHOR PROPERTIES --")
        PrintLine(i, "TACH.  Type of Anchor = ", TAB(40), AnchorProperties.AnchorType_Combo.Text)
        ' The fixture thickness is saved only for undercut anchors.
        If AnchorProperties.AnchorType_Combo.Text = "Undercut" Then
            PrintLine(i, "TFIX.  Thickness of Fixture: ", TAB(40), AnchorProperties.tfix_Box.Text)
        End If
        PrintLine(i, "MACH.  Anchor Material: ", TAB(40), AnchorProperties.SteelType_Combo.Text)
        PrintLine(i, "FUTA.  Steel Ultimate Strength = ", TAB(40), Format(AnchorProperties.futa_Box.Text, ""))
        If yieldText <> "" Then
            PrintLine(i, "FYTA.  Steel Yield Strength = ", TAB(40), yieldText)
        End If
        PrintLine(i, "DUCT.  Anchor Material Ductile? ", TAB(40), AnchorProperties.Ductile_Box.Text)
        PrintLine(i, "DACH.  Anchor Diameter = ", TAB(40), AnchorProperties.da_Box.Text)
        PrintLine(i, "AASE.  Effective C/s Area = ", TAB(40), AnchorProperties.Ase_Box.Text)
        ' Print without a line end writes the key, and PrintLine then finishes the same line. This
        ' keeps ABRG in the first four columns even though the label varies.
        If abrgLabel <> "" Then
            Print(i, "ABRG.  ")
            PrintLine(i, abrgLabel, TAB(40), AnchorProperties.Abrg_Box.Text)
        End If
        PrintLine(i, "AHEF.  Anchor Embedment Depth = ", TAB(40), AnchorProperties.hef_Box.Text)

        PrintLine(i, "")

        PrintLine(i, "-- CONCRETE PROPERTIES --")
        PrintLine(i, "CNFC.  Concrete Strength = ", TAB(40), MaterialProperties.fc_Box.Text)
        PrintLine(i, "CNEC.  Concrete Strain = ", TAB(40), MaterialProperties.epsilon0_Box.Text)
        PrintLine(i, "CNEU.  Concrete Ult. Strain = ", TAB(40), MaterialProperties.epsilonu_Box.Text)
        PrintLine(i, "CNHA.  Concrete Depth = ", TAB(40), Form1.Hc_Box.Text)
        PrintLine(i, "CNWT.  Concrete Weight = ", TAB(40), MaterialProperties.ConType_Combo.Text)
        PrintLine(i, "CNCR.  Cracked concrete? ", TAB(40), MaterialProperties.ConCrack_Combo.Text)
        PrintLine(i, "SRTN.  Suppl. Reinf. for Tension:", TAB(40), MaterialProperties.Tension_Combo.Text)
        PrintLine(i, "SRSH.  Suppl. Reinf. for Shear: ", TAB(40), MaterialProperties.Shear_Combo.Text)
        PrintLine(i, "SRE1.  Edge Reinf. for Splitting - 1: ", TAB(40), MaterialProperties.EdgeOption1.Checked.ToString)
        PrintLine(i, "SRE2.  Edge Reinf. for Splitting - 2: ", TAB(40), MaterialProperties.EdgeOption2.Checked.ToString)
        PrintLine(i, "SRE3.  Edge Reinf. for Splitting - 3: ", TAB(40), MaterialProperties.EdgeOption3.Checked.ToString)
        PrintLine(i, "GRPD.  Grout pad provided?", TAB(40), MaterialProperties.Grout_Combo.Text)
        PrintLine(i, "")

        PrintLine(i, "-- MISCELLANEOUS INFORMATION --")
        PrintLine(i, "CODE.  Code Used for Design: ", TAB(40), CodePreferences.Code_Combo.Text)
        PrintLine(i, "COMB.  Load Combination Used: ", TAB(40), CodePreferences.LC_Combo.Text)
        PrintLine(i, "SDCC.  Seismic Design Category: ", TAB(40), CodePreferences.SDC_Combo.Text)
        ' The weld and D.6.2.3 flags are written as "Yes" or "No" only for the three cast-in
        ' anchor types listed here.
        If AnchorProperties.AnchorType_Combo.Text = "Headed Bolt" Or AnchorProperties.AnchorType_Combo.Text = "Headed Stud" Or AnchorProperties.AnchorType_Combo.Text = "J or L Hook" Then
            If CodePreferences.Weld_Checkbox.Checked = True Then
                PrintLine(i, "WELD.  Anchors continuously welded? ", TAB(40), "Yes")
            Else
                PrintLine(i, "WELD.  Anchors continuously welded? ", TAB(40), "No")
            End If
            If CodePreferences.Stmin_Checkbox.Checked = True Then
                PrintLine(i, "D623.  Section D.6.2.3 Req? ", TAB(40), "Yes")
            Else
                PrintLine(i, "D623.  Section D.6.2.3 Req? ", TAB(40), "No")
            End If
        End If
        ' The TCBD, VCDX and VCDY lines are written only when the code is not "ACI 318-05" and the
        ' matching box holds a nonzero number. The value written comes from the shared variable,
        ' not from the box text.
        If CodePreferences.Code_Combo.Text <> "ACI 318-05" Then
            If Val(MaterialProperties.D529_Box.Text) <> 0 Then PrintLine(i, "TCBD.  D529 Design Strength ", TAB(40), Tcb529)
            If Val(MaterialProperties.D629x_Box.Text) <> 0 Then PrintLine(i, "VCDX.  D629 Design Strength ", TAB(40), Vcb629x)
            If Val(MaterialProperties.D629y_Box.Text) <> 0 Then PrintLine(i, "VCDY.  D629 Design Strength ", TAB(40), Vcb629y)
        End If
        PrintLine(i, "")

        PrintLine(i, "-- LOAD INFORMATION --")
        PrintLine(i, "NUTL.  Total Tension = ", TAB(40), Loads.Nu_Box.Text)
        PrintLine(i, "NUSR.  Seismic Tension = ", TAB(40), Loads.Nuseis_force_Box.Text)
        ' Sustained loads are saved only for adhesive anchors. For other types the NUSU, MXSU and
        ' MYSU lines are absent, and openfile leaves those boxes alone.
        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then PrintLine(i, "NUSU.  Sustained Tension = ", TAB(40), Loads.Nus_Box.Text)
        PrintLine(i, "MXTL.  Total X-Moment = ", TAB(40), Loads.Mux_Box.Text)
        PrintLine(i, "MXSR.  Seismic X-Moment = ", TAB(40), Loads.Muxseis_force_Box.Text)

        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then PrintLine(i, "MXSU.  Sustained X-Moment = ", TAB(40), Loads.Muxs_Box.Text)

        PrintLine(i, "MYTL.  Total Y-Moment = ", TAB(40), Loads.Muy_Box.Text)
        PrintLine(i, "MYSR.  Seismic Y-Moment = ", TAB(40), Loads.Muyseis_force_Box.Text)

        If AnchorProperties.AnchorType_Combo.Text = "Adhesive" Then PrintLine(i, "MYSU.  Sustained Y-Moment = ", TAB(40), Loads.Muys_Box.Text)

        PrintLine(i, "VXTL.  Total X-Shear = ", TAB(40), Loads.Vux_Box.Text)
        PrintLine(i, "VXSR.  Seismic X-Shear = ", TAB(40), Loads.Vuxseis_force_Box.Text)

        PrintLine(i, "VYTL.  Total Y-Shear = ", TAB(40), Loads.Vuy_Box.Text)
        PrintLine(i, "VYSR.  Seismic Y-Shear = ", TAB(40), Loads.Vuyseis_force_Box.Text)

        PrintLine(i, "MZTL.  Total Z-Moment = ", TAB(40), Loads.Muz_Box.Text)
        PrintLine(i, "MZSR.  Seismic Z-Moment = ", TAB(40), Loads.Muzseis_force_Box.Text)
        ' These four lines are written under every title, although openfile reads them back only
        ' outside the free-version title.
        PrintLine(i, "NUAT.  Tension from Attachment = ", TAB(40), CodePreferences.Tension_Box.Text)
        PrintLine(i, "VXAT.  X-Shear from Attachment = ", TAB(40), CodePreferences.ShearX_Box.Text)
        PrintLine(i, "VYAT.  Y-Shear from Attachment = ", TAB(40), CodePreferences.ShearY_Box.Text)
        PrintLine(i, "STOV.  Structural Overstrength = ", TAB(40), CodePreferences.Overstrength_Box.Text)
        PrintLine(i, "")
        PrintLine(i, "-- Splitting --")
        ' The Boolean Checked values are written as True or False text, which openfile converts
        ' back with CBool.
        PrintLine(i, "SPT1.  Splitting option1 = ", TAB(40), Splitting.Option1.Checked)
        PrintLine(i, "SPT2.  Splitting option2 = ", TAB(40), Splitting.Option2.Checked)
        PrintLine(i, "SPT3.  Splitting option3 = ", TAB(40), Splitting.Option3.Checked)
        PrintLine(i, "SPT4.  Splitting option4 = ", TAB(40), Splitting.Option4.Checked)
        PrintLine(i, "SPT5.  Splitting option5 = ", TAB(40), Splitting.Option5.Checked)
        PrintLine(i, "SPT6.  Splitting option6 = ", TAB(40), Splitting.Option6.Checked)
        PrintLine(i, "")
        ' AncPropSave must already hold at least 16 entries here, because indices 0 to 15 are read
        ' directly.
        PrintLine(i, "-- AnchPropSave --")
        PrintLine(i, "AN00.  Anchor Type = ", TAB(40), AncPropSave(0))
        PrintLine(i, "AN01.  Diameter box = ", TAB(40), AncPropSave(1))
        PrintLine(i, "AN02.  Ase = ", TAB(40), AncPropSave(2))
        PrintLine(i, "AN03.  Abrg = ", TAB(40), AncPropSave(3))
        PrintLine(i, "AN04.  tfix = ", TAB(40), AncPropSave(4))
        PrintLine(i, "AN05.  hef = ", TAB(40), AncPropSave(5))
        PrintLine(i, "AN06.  ha = ", TAB(40), AncPropSave(6))
        PrintLine(i, "AN07.  Drill = ", TAB(40), AncPropSave(7))
        PrintLine(i, "AN08.  Max. Short Term Temp. = ", TAB(40), AncPropSave(8))
        PrintLine(i, "AN09.  Condition = ", TAB(40), AncPropSave(9))
        PrintLine(i, "AN10.  Inspection = ", TAB(40), AncPropSave(10))
        PrintLine(i, "AN11.  Max. Long Term Temp. = ", TAB(40), AncPropSave(11))
        PrintLine(i, "AN12.  Steel Type = ", TAB(40), AncPropSave(12))
        PrintLine(i, "AN13.  Fu = ", TAB(40), AncPropSave(13))
        PrintLine(i, "AN14.  Fy = ", TAB(40), AncPropSave(14))
        PrintLine(i, "AN15.  Ductility = ", TAB(40), AncPropSave(15))
        ' Any entries past index 15 are written as AN16, AN17 and so on, one line per index. For
        ' example, an 18-entry array adds AN16 and AN17, and openfile rebuilds those entries in
        ' the same order.
        For j As Integer = 16 To AncPropSave.Length - 1
            PrintLine(i, "AN" & j & ".  Selected Index = ", TAB(40), AncPropSave(j))
        Next

        FileClose(i)
        ' indexchange is reset to 0 only after the file has been written and closed.
        indexchange = 0
    End Sub

End Module
