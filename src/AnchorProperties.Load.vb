' Sets up the anchor properties form when it loads. It first places input boxes at positions
' scaled by dpiRATIO, then reads the distinct steel families from the Rod table into rodlistitems.
' After that it restores field values and list selections from the saved AncPropSave array. While
' values are restored, check holds "wait", and indexsteel follows the restored Ductile_Box text.
' Resize_AnchorPrperties sizes the form and shows or hides its panels by anchor type, and
' ToFixedColumns lays out pipe-separated text in three fixed-width columns.
Imports System.Data.OleDb

Partial Public Class AnchorProperties
    Inherits System.Windows.Forms.Form


    Private Sub AnchorProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        da_Box.Left = 145 * dpiRATIO
        da_Box.Left = 145 * dpiRATIO
        da_Box.Top = 70 * dpiRATIO

        Ase_Box.Left = 85 * dpiRATIO
        Ase_Box.Top = 138 * dpiRATIO

        hef_Box.Left = 61 * dpiRATIO
        hef_Box.Top = 249 * dpiRATIO

        ha_Box.Left = 241 * dpiRATIO
        ha_Box.Top = 257 * dpiRATIO

        Abrg_Box.Left = 230 * dpiRATIO
        Abrg_Box.Top = 138 * dpiRATIO

        Help_Button.Left = 220 * dpiRATIO
        Help_Button.Top = 75 * dpiRATIO


        ' An upper bound of -1 leaves an empty array, so each load starts fresh and the read loop
        ' can grow it one row at a time.
        ReDim rodlistitems(-1)
        Dim con As OleDbConnection = New OleDbConnection
        Dim Prov As String = "PROVIDER=Microsoft.Jet.OLEDB.4.0;"

        Dim Dataso As String = "Data Source = Adhesive.mdb;"
        Dim pass As String = "Jet OLEDB:Database Password=YOUR_DATABASE_PASSWORD;"
        con.ConnectionString = Prov & Dataso & pass
        con.Open()

        Dim dr As OleDbDataReader
        Dim sSQL As String

        sSQL = "SELECT DISTINCT SteelFamily FROM Rod"

        Dim cmd As OleDbCommand = New OleDbCommand(sSQL, con)

        dr = cmd.ExecuteReader()

        ' The loop runs while Read returns True and adds one family per row, so three rows give
        ' rodlistitems a length of 3.
        Do Until Not dr.Read()

            Array.Resize(rodlistitems, rodlistitems.Length + 1)

            rodlistitems(rodlistitems.Length - 1) = dr("SteelFamily").ToString

        Loop
        dr.Close()
        con.Close()

        loaded = 1
        AnchorList.SelectedItems.Clear()

        ' check stays "wait" until every saved value below has been written back, and only then
        ' becomes "go".
        check = "wait"


        AnchorType_Combo.Text = AncPropSave(0)
        da_Box.Text = AncPropSave(1)
        Ase_Box.Text = AncPropSave(2)
        Abrg_Box.Text = AncPropSave(3)
        tfix_Box.Text = AncPropSave(4)
        hef_Box.Text = AncPropSave(5)
        ha_Box.Text = AncPropSave(6)
        Drillbox.Text = AncPropSave(7)
        ShortTemp_Box.Text = AncPropSave(8)
        CondBox.Text = AncPropSave(9)
        SpInBox.Text = AncPropSave(10)
        LongTemp_Box.Text = AncPropSave(11)

        ' Entries from index 16 onward are list item indices, so item 0 is deselected only when at
        ' least one such index is saved.
        If AncPropSave.Count > 16 Then 'If there are no anchor list preferences avoid first preference error that automatically selects first item in list
            AnchorList.SetSelected(0, False)  'This prevent selecting 1st item upon settings window load
        End If

        For i = 16 To AncPropSave.Length - 1
            Try
                ' Each saved entry is used as an item index. One that fails is swallowed by the
                ' empty Catch, so the remaining selections still apply.
                AnchorList.SetSelected(AncPropSave(i), True)
            Catch
            End Try
        Next

        SteelType_Combo.Text = AncPropSave(12)
        futa_Box.Text = AncPropSave(13)
        fy_Box.Text = AncPropSave(14)
        Ductile_Box.Text = AncPropSave(15)

        ' This replaces the value restored from AncPropSave(6) with Form1's Hc_Box text.
        ha_Box.Text = Form1.Hc_Box.Text

        check = "go"


        ' Text other than "Yes" or "No" leaves indexsteel unchanged.
        If Ductile_Box.Text = "Yes" Then
            indexsteel = 1
        End If

        If Ductile_Box.Text = "No" Then
            indexsteel = 0
        End If

        ' Hook anchors move the hef and ha boxes from the default positions set at the top of
        ' Load.
        If AnchorType_Combo.Text = "J or L Hook" Then
            hef_Box.Left = 112 * dpiRATIO
            hef_Box.Top = 252 * dpiRATIO

            ha_Box.Left = 251 * dpiRATIO
            ha_Box.Top = 255 * dpiRATIO
        End If

    End Sub

    Private Sub Resize_AnchorPrperties()

        Steel_Groupbox.Width = Anchor_Panel.Width

        Steel_Groupbox.Left = CreateButton.Left
        OKbutton.Height = OKbutton.Height
        OKbutton.Top = OKbutton.Top
        OKbutton.Left = OKbutton.Left

        ' Headed and hook types get a 346-wide form with the steel group shown. Undercut,
        ' expansion and screw types widen the form to 972 and hide the steel group. Any other
        ' text, including empty, widens the form with both groups shown. These sizes are not
        ' scaled by dpiRATIO.
        If AnchorType_Combo.Text = "Headed Bolt" Or AnchorType_Combo.Text = "Headed Stud" Or AnchorType_Combo.Text = "J or L Hook" Then

            Me.Size = New Size(346, Me.Size.Height)
            CoverPanel.Visible = False
            Steel_Groupbox.Visible = True
            OKbutton.Left = 90
            CreateButton.Visible = False

        ElseIf AnchorType_Combo.Text = "Undercut" Or AnchorType_Combo.Text = "Expansion" Or AnchorType_Combo.Text = "Screw" Then

            Anchor_Groupbox.Size = New Size(Anchor_Groupbox.Size.Width, 550)
            Anchor_Groupbox.Left = 333
            Anchor_Groupbox.Top = 7


            CoverPanel.Visible = True

            Me.Size = New Size(972, Me.Size.Height)
            Steel_Groupbox.Visible = False
            OKbutton.Left = 173
            CreateButton.Visible = True

        Else

            Me.Size = New Size(972, Me.Size.Height)
            Anchor_Groupbox.Size = New Size(Anchor_Groupbox.Size.Width, 460)
            Anchor_Groupbox.Left = 333
            Anchor_Groupbox.Top = 85

            CoverPanel.Visible = True
            Steel_Groupbox.Visible = True
            OKbutton.Left = 173

            CreateButton.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' The input is split on '|', each part is trimmed, and the first three parts are left-aligned
    ''' in 30-character fields. For example, " a | b | c " gives "a" padded to 30, then " |     ",
    ''' and so on. Input with fewer than three parts throws IndexOutOfRangeException, and any parts
    ''' past the third are dropped.
    ''' </summary>
    Public Function ToFixedColumns(ByVal input As String) As String
        Dim parts = input.Split("|"c)
        Dim cleanedParts = (From s In parts Select s.Trim()).ToArray()

        Return String.Format("{0,-30} |     {1,-30}  |  {2,-30}", cleanedParts(0), cleanedParts(1), cleanedParts(2))

    End Function

End Class
