' Holds program-wide mutable state as public module fields: Single values, Integer ids and counts,
' Boolean flags and strings. Module members are shared by all code in the program and keep their
' values between calls until reassigned. Any calculation that reads them therefore depends on
' whichever code last wrote them, and nothing here resets them.
Imports System.Data.SqlClient
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Module ConcShNew
    Public V_applied As Single
    Public Vx_max_temp As Single
    Public Vx_max_tempx As Single
    Public Vx_max_tempy As Single
    Public Vy_max_temp As Single
    Public Vy_max_tempx As Single
    Public Vy_max_tempy As Single
    ''' <summary>
    ''' These two strings start as empty strings, so a read before any assignment gets "" rather
    ''' than Nothing.
    ''' </summary>
    Public x_sh_dir As String = ""
    Public y_sh_dir As String = ""
    ''' <summary>
    ''' Integer fields start at 0 and Single fields at 0.0, so an unassigned id reads the same as an
    ''' assigned zero.
    ''' </summary>
    Public Vx_max_temp_id As Integer
    Public Vy_max_temp_id As Integer
    Public Vx_max_anch As Single
    Public Vx_max_ratio As Single
    Public Vy_max_anch As Single
    Public Vy_max_ratio As Single
    Public Vx_max_anch_id As Integer
    Public Vy_max_anch_id As Integer
    Public Vx_act_anchs As Integer
    Public Vy_act_anchs As Integer
    Public Vcb_gov As Single
    Public eccn As Single
    Public gfactor As Single
    Public gfactor21 As Single
    Public gfactor22 As Single
    Public NLine2 As Integer
    Public NLine11 As Integer
    Public NLine12 As Integer
    Public S2 As Single
    Public S11 As Single
    Public S12 As Single
    Public S As Single
    Public CAper As Single
    Public CApar1 As Single
    Public CApar2 As Single
    Public CA11 As Single
    Public CA21 As Single
    Public CA22 As Single
    Public Le As Single
    Public P1CA11 As Single
    Public P1CA21 As Single
    Public P1CA22 As Single
    Public P2CA11 As Single
    Public P2CA21 As Single
    Public P2CA22 As Single


    ''' <summary>
    ''' Boolean flags start as False and stay so until some code sets them.
    ''' </summary>
    Public specialBOcaseX As Boolean
    Public specialBOcaseY As Boolean
    Public zero_zero_X As Boolean
    Public zero_zero_Y As Boolean

    Public Wper As Single
    Public Hper As Single
    Public Wpar1 As Single
    Public Hpar1 As Single
    Public Wpar2 As Single
    Public Hpar2 As Single

    Public red_ca1_per As Boolean
    Public red_ca1_par1 As Boolean
    Public red_ca1_par2 As Boolean


    Public Vcbper As Single
    Public Vcb1per As Single
    Public Vcb2per As Single
    Public Vcbpar As Single
    Public Vcbpar1 As Single
    Public Vcbpar2 As Single
    Public Vcb1par As Single
    Public Vcb2par As Single

    Public CHIecVper As Single
    Public CHIecVpar1 As Single
    Public CHIecVpar2 As Single
    Public CHIedVboth As Single
    Public CHICVboth As Single
    Public CHIhVper As Single
    Public CHIhVpar1 As Single
    Public CHIhVpar2 As Single
    Public VcbgF1 As Single
    Public VcbgF21 As Single
    Public VcbgF22 As Single
    Public ca1out As Single
    Public lineout As Single
    Public V_line As Single
    Public V_line21 As Single
    Public V_line22 As Single
    Public util_V As Single

    Public CHARVcb As String
    ''' <summary>
    ''' An upper bound of 4 gives five elements, indices 0 through 4, and each element starts as
    ''' Nothing.
    ''' </summary>
    Public Anchor_Case(4) As String


End Module
