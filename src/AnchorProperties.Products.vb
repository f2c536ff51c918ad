Imports System.ComponentModel
Imports System.Data.OleDb

Partial Public Class AnchorProperties
    Inherits System.Windows.Forms.Form

    Dim connect As String = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source = Adhesive.mdb;"
    ''' <summary>
    ''' Product.Id and the upper hef limit of each AnchorList item, by list index.
    ''' </summary>
    Dim productIds As New List(Of Long)
    ''' <summary>
    ''' productIds and hefmaxp are cleared and refilled together by FillAnchorList, one entry per
    ''' row, so entry i always belongs to AnchorList item i and to index i of Module1's per-product
    ''' arrays such as hefp and familyp.
    ''' </summary>
    Dim hefmaxp As New List(Of Single)
    ''' <summary>
    ''' SteelType_Combo is refilled only when the chosen type moves between Adhesive and any other
    ''' type, so switching between two non-adhesive types keeps the current steel list and choice.
    ''' </summary>
    Dim rodSteel As Boolean = False
    ''' <summary>
    ''' Specified tensile and yield strengths (psi) of the listed cast-in grades. A 307 Grade A
    ''' specifies no yield strength; 36000 is the value customarily taken for it.
    ''' </summary>
    Dim steelGrades As New Dictionary(Of String, Integer()) From {
        {"AWS D1.1 Grade B", {65000, 51000}}, {"ASTM A 307 Grade A", {60000, 36000}},
        {"ASTM A 307 Grade C", {58000, 36000}}, {"ASTM A 354 Grade BC", {125000, 109000}},
        {"ASTM A 354 Grade BD", {150000, 130000}}, {"ASTM A 449 Grade 1", {120000, 92000}},
        {"ASTM F 1554 Grade 36", {58000, 36000}}, {"ASTM F 1554 Grade 55", {75000, 55000}},
        {"ASTM F 1554 Grade 105", {125000, 105000}}}
    ''' <summary>
    ''' The user anchor fields (Module1) and the Product columns that store them; a field may fill
    ''' more than one column.
    ''' </summary>
    Dim userFields() As String = {"Uda", "UAse", "UCategory", "Ukc", "Ukc", "UCac", "UVsa", "UVsa", "UVsa", "UChicn", "UNp", "UNp", "Ulamdaa",
        "UTauuncr", "UTaucr", "ULe", "Ufuta", "Ufy", "Uhef", "Uhef", "UCompany", "UName", "UCondition", "UType", "UisCracked", "UisTorqueControlled", "UisDuctile"}
    ''' <summary>
    ''' userColumns(i) is filled from userFields(i), and both arrays hold 27 entries, so they must
    ''' be edited in pairs. For example Ukc appears twice, at positions 3 and 4, and so feeds both
    ''' kcr and kuncr.
    ''' </summary>
    Dim userColumns() As String = {"Dia", "Ase", "Category", "kcr", "kuncr", "cac", "Vsa", "Vsaeq", "Vsanom", "CHIcn", "Npcr", "Npuncr", "lambda_a",
        "tuncr", "tcr", "Le", "Futa", "Fy", "Hef", "HefMax", "Maker", "Family", "Cond", "Type", "Cracked", "Torque", "Ductile"}

    ''' <summary>
    ''' The controls behind AncPropSave slots 0 to 15.
    ''' </summary>
    Private Function Slots() As Control()
        ' The order must match the slot numbers Load restores, so that boxes(i) and AncPropSave(i)
        ' refer to the same input when saving and restoring.
        Return {AnchorType_Combo, da_Box, Ase_Box, Abrg_Box, tfix_Box, hef_Box, ha_Box, Drillbox, ShortTemp_Box, CondBox, SpInBox, LongTemp_Box, SteelType_Combo, futa_Box, fy_Box, Ductile_Box}
    End Function

    Private Function Num(ByVal v As Object) As Single
        ' An empty database cell reads as 0, so optional numeric columns need no separate null
        ' check. Any other value goes through CSng, which throws on text that is not a number.
        If IsDBNull(v) Then Return 0
        Return CSng(v)
    End Function

    ''' <summary>
    ''' Shows the chosen type's picture and inputs and lists its products. openfile calls it with
    ''' sender = 1 after reading AN00 to AN15: the controls then take those saved values.
    ''' </summary>
    Public Sub AnchorType_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AnchorType_Combo.SelectedIndexChanged
        Dim t As String = AnchorType_Combo.Text
        ' post marks the post-installed types. Anchor_Groupbox.Enabled is set from it further
        ' down, and FillAnchorList only lists products when that group is enabled.
        Dim post As Boolean = (t = "Adhesive" Or t = "Undercut" Or t = "Expansion" Or t = "Screw")
        HeadedBolt_Picture.Visible = (t = "Headed Bolt")
        HeadedStud_Picture.Visible = (t = "Headed Stud")
        JLHook_Picture.Visible = (t = "J or L Hook")
        Adhesive_Picture.Visible = (t = "Adhesive")
        Undercut_Picture.Visible = (t = "Undercut")
        ' Screw reuses the expansion picture, and ScrewCoverPanel is shown over it only for Screw.
        Expansion_Picture.Visible = (t = "Expansion" Or t = "Screw")
        ScrewCoverPanel.Visible = (t = "Screw")
        Resize_AnchorPrperties()
        Abrg_Box.Visible = (t = "Headed Bolt" Or t = "Headed Stud" Or t = "J or L Hook")
        tfix_Box.Visible = (t = "Undercut")
        tfix_Label.Visible = (t = "Undercut")
        Adhesive_GroupBox.Enabled = (t = "Adhesive")
        Anchor_Groupbox.Enabled = post

        ' Adhesive anchors take their rod steel from the Rod table, the other types the listed grades.
        If rodSteel <> (t = "Adhesive") Then
            ' The list is cleared first, so the SelectedIndex set further down moves from -1 to 0
            ' and raises SteelType_Combo_SelectedIndexChanged, which fills futa_Box and fy_Box
            ' from the first entry.
            rodSteel = (t = "Adhesive")
            SteelType_Combo.Items.Clear()
            If rodSteel Then
                ' The Rod query runs here only when rodlistitems is empty, so a list already read
                ' is reused rather than queried again.
                If rodlistitems.Length = 0 Then
                    Dim con As New OleDbConnection(connect)
                    con.Open()
                    Dim dr As OleDbDataReader = New OleDbCommand("SELECT DISTINCT SteelFamily FROM Rod", con).ExecuteReader()
                    Do While dr.Read()
                        Array.Resize(rodlistitems, rodlistitems.Length + 1)
                        rodlistitems(rodlistitems.Length - 1) = dr("SteelFamily").ToString
                    Loop
                    dr.Close()
                    con.Close()
                End If
                SteelType_Combo.Items.AddRange(rodlistitems)
            Else
                SteelType_Combo.Items.AddRange(steelGrades.Keys.ToArray())
                ' OTHER is the one choice that leaves futa_Box and fy_Box editable, since it is
                ' neither a listed grade nor a Rod family.
                SteelType_Combo.Items.Add("OTHER")
            End If
            CS_Label.Visible = rodSteel
            If SteelType_Combo.Items.Count > 0 Then SteelType_Combo.SelectedIndex = 0
        End If

        ' This must follow the Enabled assignment above, because FillAnchorList decides from
        ' Anchor_Groupbox.Enabled whether to list any products.
        FillAnchorList()

        ' Only the file-open path passes an Integer as sender; selections made in the UI pass the
        ' combo. Slot 0 is skipped because the type text is already set. Slot 12 is restored
        ' before 13 and 14, so the saved strengths overwrite the values that the steel-type
        ' handler fills in.
        If TypeOf sender Is Integer Then
            check = "wait"
            Dim boxes() As Control = Slots()
            For i = 1 To 15
                boxes(i).Text = AncPropSave(i)
            Next
            check = "go"
            ' loaded = 0 makes the next SaveAndClose reapply the saved list indices from slot 16
            ' onward instead of reading the list's current selection.
            loaded = 0
        End If
        ' A restore leaves check at "go" when it ends, so indexchange is raised here too. It is
        ' skipped only while another restore holds "wait".
        If check <> "wait" Then indexchange = 1
    End Sub

    ''' <summary>
    ''' Lists the products of the chosen post-installed type from the database, filling Module1's
    ''' per-product arrays by list index. Cast-in types get an empty list.
    ''' </summary>
    Private Sub FillAnchorList()
        Dim t As String = AnchorType_Combo.Text
        AnchorList.Items.Clear()
        productIds.Clear()
        hefmaxp.Clear()
        ' The lists are cleared before this exit, so cast-in types show an empty list and no stale
        ' product ids remain.
        If Not Anchor_Groupbox.Enabled Then Exit Sub
        Dim con As New OleDbConnection(connect)
        con.Open()
        ' The sort order fixes the list index of each product, and LoadProduct, the Validating
        ' check and the user-anchor keys all look products up by that index.
        Dim cmd As New OleDbCommand("SELECT * FROM Product WHERE Type = @type ORDER BY Company, Family, Dia", con)
        cmd.Parameters.AddWithValue("@type", t)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        Do While dr.Read()
            ' i is read before the Add, so it is the index the new AnchorList item will take.
            ' Module1's arrays must therefore hold at least as many entries as the query returns
            ' rows.
            Dim i As Integer = productIds.Count
            productIds.Add(CLng(dr("Id")))
            hefmaxp.Add(Num(dr("HefMax")))
            companyp(i) = dr("Company").ToString
            familyp(i) = dr("Family").ToString
            steelfamilyp(i) = dr("SteelFamily").ToString
            diap(i) = Num(dr("Dia"))
            hefp(i) = Num(dr("Hef"))
            tfixminp(i) = Num(dr("TfixMin"))
            tfixmaxp(i) = Num(dr("TfixMax"))
            lbp(i) = Num(dr("Lb"))
            lsp(i) = Num(dr("Ls"))
            lcodep(i) = dr("LCode").ToString
            ' Fy and Futa are kept as text here, while the dimensions pass through Num, so an
            ' empty cell gives an empty string rather than 0.
            fyp(i) = dr("Fy").ToString
            futap(i) = dr("Futa").ToString
            If t = "Adhesive" Then
                AnchorList.Items.Add(String.Format(adhesiveFormat, companyp(i), familyp(i), "da = " & diap(i) & " in"))
            ElseIf t = "Undercut" Then
                AnchorList.Items.Add(String.Format(undercutFormat, companyp(i), familyp(i), "da = " & diap(i), "hef = " & hefp(i), "tfix >= " & tfixminp(i), "tfix <= " & tfixmaxp(i), lcodep(i)))
            ElseIf t = "Expansion" Then
                AnchorList.Items.Add(String.Format(expansionFormat, companyp(i), familyp(i), "da = " & diap(i), "hef = " & hefp(i), "L = " & lbp(i), lcodep(i)))
            Else
                AnchorList.Items.Add(String.Format(screwFormat, companyp(i), familyp(i), "da = " & diap(i), "hef = " & hefp(i), "L = " & lbp(i), "Ls = " & lsp(i)))
            End If
        Loop
        dr.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' Sets the product globals the calculation reads from the AnchorList item at index. D, Ase and
    ''' the bond data come from the product; H, Futa and Fy too except for Adhesive, whose hef and
    ''' rod steel are entered in the dialog.
    ''' </summary>
    Public Sub LoadProduct(ByVal index As Integer)
        Dim con As New OleDbConnection(connect)
        con.Open()
        Dim cmd As New OleDbCommand("SELECT * FROM Product WHERE Id = @id", con)
        ' index is an AnchorList index; an index at or beyond the list count throws from
        ' productIds.
        cmd.Parameters.AddWithValue("@id", productIds(index))
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Read()
        company = dr("Company").ToString
        family = dr("Family").ToString
        ESR = dr("ESR").ToString
        steelfamily = dr("SteelFamily").ToString
        cracked = dr("Cracked").ToString
        seismic = dr("Seismic").ToString
        category = Num(dr("Category"))
        kcr = Num(dr("kcr"))
        kuncr = Num(dr("kuncr"))
        ' Any concrete-crack text other than "Yes" selects kuncr here, whereas the pullout choice
        ' below needs exactly "No" to use the uncracked values.
        kcp = If(MaterialProperties.ConCrack_Combo.Text = "Yes", kcr, kuncr)
        cac = Num(dr("cac"))
        Npcr = Num(dr("Npcr"))
        Npuncr = Num(dr("Npuncr"))
        Npeq = Num(dr("Npeq"))
        ' Pullout from cracked-concrete tests is raised by 1.4 in uncracked concrete unless the
        ' product has its own uncracked value.
        Npp = Npcr
        CHIcp = 1.0
        If MaterialProperties.ConCrack_Combo.Text = "No" Then
            ' Example: Npcr 2000 with Npuncr 0 in uncracked concrete keeps Npp at 2000 and sets
            ' CHIcp to 1.4. With Npuncr 2500 the result is Npp 2500 and CHIcp 1.0.
            If Npuncr > 0 Then Npp = Npuncr Else CHIcp = 1.4
        End If
        ' An empty Npeq reads as 0 through Num, so a product without a seismic pullout value keeps
        ' the static one.
        If SDCat = "C or higher" And Npeq > 0 Then Npp = Npeq
        Tpp = Npp
        Vsap = Num(dr("Vsa"))
        Vsapeq = Num(dr("Vsaeq"))
        Vsa_nomp = Num(dr("Vsanom"))
        UVsa = Vsap
        aVseis = Num(dr("aVseis"))
        Lep = Num(dr("Le"))
        CHIcnp = Num(dr("CHIcn"))
        lambap = Num(dr("lambda_a"))
        bondcat = Num(dr("BondCat"))
        tuncrp = Num(dr("tuncr"))
        tcrp = Num(dr("tcr"))
        tuncr = tuncrp
        ' Tbond reads these, together with D and H, to compute cNa and the bond stress.
        tcr = tcrp
        hefminbond = hefp(index)
        hefmaxbond = hefmaxp(index)
        D = diap(index)
        Ase = Num(dr("Ase"))
        ' For Adhesive, H, Futa, Fy, indexsteel and the tfix limits are not set here and keep the
        ' values taken from the dialog.
        If AnchorType_Combo.Text <> "Adhesive" Then
            H = hefp(index)
            Futa = Num(dr("Futa"))
            Fy = Num(dr("Fy"))
            ' Here any Ductile text other than "Yes" gives 0, unlike Ductile_Box, which changes
            ' indexsteel only on "Yes" or "No".
            indexsteel = If(dr("Ductile").ToString = "Yes", 1, 0)
            tfixmin = tfixminp(index)
            tfixmax = tfixmaxp(index)
            ' Val reads the leading number, so "2.5" gives 2.5 and an empty box gives 0.
            tfix = Val(tfix_Box.Text)
        End If
        dr.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' Keeps the controls and the AnchorList selection in AncPropSave and hides the dialog. While
    ''' the dialog has not been loaded, the list takes the saved selection instead.
    ''' </summary>
    Public Sub SaveAndClose()
        Dim boxes() As Control = Slots()
        If loaded = 1 Then
            ' The array is resized to 16 plus the number of selected items. For example, two
            ' selected items give an upper bound of 17 and fill slots 16 and 17, and indices saved
            ' earlier beyond that are dropped.
            ReDim Preserve AncPropSave(15 + AnchorList.SelectedIndices.Count)
            For i = 0 To AnchorList.SelectedIndices.Count - 1
                AncPropSave(16 + i) = AnchorList.SelectedIndices(i)
            Next
        Else
            ' This ensures slots 0 to 15 exist before the loop below writes them.
            If AncPropSave.Length < 16 Then ReDim Preserve AncPropSave(15)
            ' "wait" keeps AnchorList_SelectedIndexChanged from raising indexchange while the
            ' saved selection is reapplied.
            check = "wait"
            AnchorList.ClearSelected()
            For i = 16 To AncPropSave.Length - 1
                ' Saved indices at or beyond the item count are skipped. For example, a saved 5
                ' with only three products listed selects nothing.
                If Val(AncPropSave(i)) < AnchorList.Items.Count Then AnchorList.SetSelected(Val(AncPropSave(i)), True)
            Next
            check = "go"
            ' From now on the list's own selection is the saved state.
            loaded = 1
        End If
        For i = 0 To 15
            AncPropSave(i) = boxes(i).Text
        Next
        ' The form is hidden rather than closed, so its controls and the list keep their state for
        ' the next time it is opened.
        Me.Hide()
    End Sub

    Private Sub OKbutton_Click(sender As Object, e As EventArgs) Handles OKbutton.Click
        SaveAndClose()
        ' Under Mono, Hide alone leaves the modal loop running and Form1 disabled.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub SteelType_Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SteelType_Combo.SelectedIndexChanged
        Dim s As String = SteelType_Combo.Text
        ' A listed grade fills both boxes from the table. For example, ASTM F 1554 Grade 55 gives
        ' 75000 and 55000.
        If steelGrades.ContainsKey(s) Then
            futa_Box.Text = steelGrades(s)(0)
            fy_Box.Text = steelGrades(s)(1)
        ElseIf rodSteel Then
            Dim con As New OleDbConnection(connect)
            con.Open()
            Dim cmd As New OleDbCommand("SELECT Futa, Fy FROM Rod WHERE SteelFamily = @family", con)
            cmd.Parameters.AddWithValue("@family", s)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            ' The first Rod row of that family is used; if none matches, the boxes keep their
            ' previous values.
            If dr.Read() Then
                futa_Box.Text = dr("Futa").ToString
                fy_Box.Text = dr("Fy").ToString
            End If
            dr.Close()
            con.Close()
        End If
        ' The strengths can be edited only for OTHER; listed grades and Rod families are
        ' read-only.
        futa_Box.ReadOnly = (s <> "OTHER")
        fy_Box.ReadOnly = (s <> "OTHER")
    End Sub

    Private Sub Ductile_Box_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Ductile_Box.SelectedIndexChanged
        If Ductile_Box.Text = "Yes" Then indexsteel = 1
        If Ductile_Box.Text = "No" Then indexsteel = 0
    End Sub

    ''' <summary>
    ''' Digits, backspace and one decimal point only, as Form1's Layout_KeyPress.
    ''' </summary>
    Private Sub Number_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Abrg_Box.KeyPress, Ase_Box.KeyPress, da_Box.KeyPress, futa_Box.KeyPress, fy_Box.KeyPress, ha_Box.KeyPress, hef_Box.KeyPress, tfix_Box.KeyPress, LongTemp_Box.KeyPress, ShortTemp_Box.KeyPress
        ' Character 8 is backspace and 46 is the decimal point; every other character outside 0 to
        ' 9 is rejected.
        If (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 46 Then
            ' A second decimal point is rejected when the box already holds one.
            If sender.Text.IndexOf(e.KeyChar) <> -1 Then
                e.Handled = True
            End If
        End If
        ' indexchange is set on every key press, including rejected ones.
        indexchange = 1
    End Sub

    Private Sub Box_TextChanged(sender As Object, e As EventArgs) Handles Ase_Box.TextChanged, da_Box.TextChanged, ha_Box.TextChanged, LongTemp_Box.TextChanged, ShortTemp_Box.TextChanged
        indexchange = 1
        ' ha is copied back to Form1's Hc only when check is "go", so values written during a
        ' restore are not pushed back to the main form.
        If sender Is ha_Box And check = "go" Then Form1.Hc_Box.Text = ha_Box.Text
    End Sub

    Private Sub Combo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AnchorType_Combo.KeyPress, CondBox.KeyPress, Drillbox.KeyPress, SpInBox.KeyPress, SteelType_Combo.KeyPress
        ' Marking every key as handled blocks typing, so these combos change only by picking an
        ' item.
        e.Handled = True
    End Sub

    Private Sub Site_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CondBox.SelectedIndexChanged, Drillbox.SelectedIndexChanged, SpInBox.SelectedIndexChanged
        indexchange = 1
    End Sub

    Private Sub AnchorList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AnchorList.SelectedIndexChanged
        ' Selections made while check is "wait", during restores, do not count as a user change.
        If check = "go" Then indexchange = 1
    End Sub

    Private Sub Help_Button_Click(sender As Object, e As EventArgs) Handles Help_Button.Click
        Form6.Show()
    End Sub

    ''' <summary>
    ''' ha must exceed hef; an adhesive's hef must lie within each chosen product's limits.
    ''' </summary>
    Private Sub hef_Box_Validating(sender As Object, e As CancelEventArgs) Handles ha_Box.Validating, hef_Box.Validating
        ' Both boxes share this handler, so leaving either one checks the pair. For example, ha 6
        ' with hef 6 is rejected because ha must be strictly greater. An empty ha skips that
        ' check.
        Dim hef As Single = Val(hef_Box.Text)
        If ha_Box.Text <> "" And Val(ha_Box.Text) <= hef Then
            MsgBox("The member thickness ha must exceed the embedment depth hef.")
            e.Cancel = True
            Exit Sub
        End If
        If AnchorType_Combo.Text <> "Adhesive" Then Exit Sub
        For Each i As Integer In AnchorList.SelectedIndices
            ' Every selected product is checked, and the first violation stops validation. For
            ' example, hefp 2.375 and hefmaxp 7.5 reject an hef of 8.
            If hef < hefp(i) Or hef > hefmaxp(i) Then
                MsgBox("hef of " & familyp(i) & " (da = " & diap(i) & " in) must lie between " & hefp(i) & " and " & hefmaxp(i) & " in.")
                e.Cancel = True
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        AnchorList.Focus()
    End Sub

    ''' <summary>
    ''' Panel2 whites out the expansion sleeve of the shared picture; the screw's thread is drawn on it.
    ''' </summary>
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        Using p As New Pen(Panel2.ForeColor, 2)
            ' Slanted strokes are drawn every 6 pixels, each leaning 4 pixels to the right over
            ' the full height. A 20-pixel-wide panel gets strokes starting at x = 0, 6, 12 and 18.
            For x = 0 To Panel2.Width Step 6
                e.Graphics.DrawLine(p, x, 0, x + 4, Panel2.Height)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Product.Id of the selected list item when it is a user anchor, else 0.
    ''' </summary>
    Private Function SelectedUserAnchor() As Long
        If AnchorList.SelectedIndex < 0 Then Return 0
        ' Only rows of company "User" can be edited or deleted, so products from the database stay
        ' untouched by these keys.
        If companyp(AnchorList.SelectedIndex) <> "User" Then Return 0
        Return productIds(AnchorList.SelectedIndex)
    End Function

    Private Sub CreateButton_Click(sender As Object, e As EventArgs) Handles CreateButton.Click
        ' UType takes the current type so the editor preselects it, and SaveUserAnchor can return
        ' the list to this type.
        UType = AnchorType_Combo.Text
        ' Id 0 makes SaveUserAnchor insert a new row. The other U* fields still hold their last
        ' values, so the editor opens filled with them.
        EditUserAnchor(0)
    End Sub

    Private Sub AnchorList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AnchorList.KeyPress
        Dim id As Long = SelectedUserAnchor()
        ' UCase accepts both e and E.
        If UCase(e.KeyChar) <> "E" Or id = 0 Then Exit Sub
        Dim con As New OleDbConnection(connect)
        con.Open()
        Dim cmd As New OleDbCommand("SELECT * FROM Product WHERE Id = @id", con)
        cmd.Parameters.AddWithValue("@id", id)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Read()
        ' Each column is read into its Module1 field by the field's type. Names listed twice are
        ' written twice and the later column wins, so Ukc ends with kuncr, UVsa with Vsanom, UNp
        ' with Npuncr and Uhef with HefMax. Each name must be a public Module1 field, since
        ' GetField with no flags finds public members only.
        For i = 0 To userFields.Length - 1
            Dim fld = GetType(Module1).GetField(userFields(i))
            If fld.FieldType Is GetType(Boolean) Then
                fld.SetValue(Nothing, dr(userColumns(i)).ToString = "Yes")
            ElseIf fld.FieldType Is GetType(Double) Then
                fld.SetValue(Nothing, CDbl(Num(dr(userColumns(i)))))
            Else
                fld.SetValue(Nothing, dr(userColumns(i)).ToString)
            End If
        Next
        dr.Close()
        con.Close()
        EditUserAnchor(id)
    End Sub

    Private Sub AnchorList_KeyDown(sender As Object, e As KeyEventArgs) Handles AnchorList.KeyDown
        Dim id As Long = SelectedUserAnchor()
        If e.KeyCode <> Keys.Delete Or id = 0 Then Exit Sub
        If MsgBox("Delete the user anchor " & familyp(AnchorList.SelectedIndex) & "?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim con As New OleDbConnection(connect)
        con.Open()
        ' The Company condition limits deletion to user rows even if the id were to match another
        ' product.
        Dim cmd As New OleDbCommand("DELETE FROM Product WHERE Id = @id AND Company = 'User'", con)
        cmd.Parameters.AddWithValue("@id", id)
        cmd.ExecuteNonQuery()
        con.Close()
        ' The list is refilled so that list indices again match productIds and Module1's arrays.
        FillAnchorList()
    End Sub

    ''' <summary>
    ''' The editor for the user anchor fields (U* in Module1), filled from their current values.
    ''' OK stores them with SaveUserAnchor.
    ''' </summary>
    Private Sub EditUserAnchor(ByVal id As Long)
        Dim f As New Form With {.Text = "User defined anchor", .FormBorderStyle = FormBorderStyle.FixedDialog, .TopMost = True,
            .AutoScroll = True, .ClientSize = New Size(380, 600), .StartPosition = FormStartPosition.CenterParent}
        ' Distinct gives one row per field, 22 rows. boxes(i) is built from names(i), so the
        ' read-back loop below uses matching indices.
        Dim names() As String = userFields.Distinct().ToArray()
        Dim boxes As New List(Of Control)
        For i = 0 To names.Length - 1
            Dim fld = GetType(Module1).GetField(names(i))
            ' The label drops the leading U, so Uda shows as da. Rows are 25 pixels apart, and
            ' AutoScroll lets the 600-pixel-high form reach the lower rows.
            f.Controls.Add(New Label With {.Text = names(i).Substring(1), .Location = New Point(10, 13 + 25 * i), .AutoSize = True})
            Dim box As Control
            If fld.FieldType Is GetType(Boolean) Then
                box = New CheckBox With {.Checked = fld.GetValue(Nothing)}
            ElseIf names(i) = "UType" Then
                Dim c As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
                c.Items.AddRange({"Adhesive", "Undercut", "Expansion", "Screw"})
                ' A UType that is none of the four types leaves nothing selected, and OK then
                ' stores an empty type.
                c.SelectedItem = fld.GetValue(Nothing)
                box = c
            Else
                box = New TextBox With {.Text = fld.GetValue(Nothing)}
                ' Numeric fields get the same key filter as the dialog's own number boxes.
                If fld.FieldType Is GetType(Double) Then AddHandler box.KeyPress, AddressOf Number_KeyPress
            End If
            box.Location = New Point(160, 10 + 25 * i)
            box.Width = 190
            f.Controls.Add(box)
            boxes.Add(box)
        Next
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(160, 15 + 25 * names.Length)}
        f.Controls.Add(ok)
        f.AcceptButton = ok
        ' Closing the editor any way other than OK returns without changing the fields or the
        ' database.
        If f.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        For i = 0 To names.Length - 1
            Dim fld = GetType(Module1).GetField(names(i))
            If fld.FieldType Is GetType(Boolean) Then
                fld.SetValue(Nothing, CType(boxes(i), CheckBox).Checked)
            ElseIf fld.FieldType Is GetType(Double) Then
                ' Val turns an empty or non-numeric box into 0.
                fld.SetValue(Nothing, Val(boxes(i).Text))
            Else
                fld.SetValue(Nothing, boxes(i).Text)
            End If
        Next
        SaveUserAnchor(id)
    End Sub

    ''' <summary>
    ''' Stores the U* fields as a product of company "User" (a new row when id is 0) and shows the
    ''' list of its type.
    ''' </summary>
    Friend Sub SaveUserAnchor(ByVal id As Long)
        Dim sql As String
        If id = 0 Then
            ' The INSERT names each of userColumns with the placeholder of the matching entry in
            ' userFields. It adds Company 'User', BondCat 3 and aVseis 1 as fixed values.
            sql = "INSERT INTO Product (Company, BondCat, aVseis, " & String.Join(", ", userColumns) & ") VALUES ('User', 3, 1, @" & String.Join(", @", userFields) & ")"
        Else
            ' Each column is paired with its field, as in Dia = @Uda, and the Company condition
            ' restricts the update to user rows.
            sql = "UPDATE Product SET " & String.Join(", ", userColumns.Select(Function(c, i) c & " = @" & userFields(i))) & " WHERE Id = @id AND Company = 'User'"
        End If
        Dim con As New OleDbConnection(connect)
        con.Open()
        Dim cmd As New OleDbCommand(sql, con)
        For Each n As String In userFields.Distinct()
            Dim v As Object = GetType(Module1).GetField(n).GetValue(Nothing)
            ' Booleans are stored as the text Yes or No, the form that the edit key reads back and
            ' that LoadProduct compares for Ductile.
            If TypeOf v Is Boolean Then v = If(v, "Yes", "No")
            cmd.Parameters.AddWithValue("@" & n, v)
        Next
        cmd.Parameters.AddWithValue("@id", id)
        cmd.ExecuteNonQuery()
        con.Close()
        ' When the type differs, setting the combo's text raises
        ' AnchorType_Combo_SelectedIndexChanged, which refills the list for the new type.
        If AnchorType_Combo.Text = UType Then FillAnchorList() Else AnchorType_Combo.Text = UType
    End Sub

End Class
