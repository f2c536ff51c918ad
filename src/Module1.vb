Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing.Text
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Reflection

''' <summary>
''' Every field here is shared: one copy for the whole process, readable and writable from any form.
''' Values persist from one calculation to the next unless code resets them.
''' </summary>
Public Module Module1
    Public filenum As Single = 0
    ''' <summary>
    ''' All four names are Object. Object fields start as Nothing until something assigns them.
    ''' </summary>
    Public Path1, indexchange, IndexRevision, IChange As Object
    Public dirpath, filename, simpfilename, filepath, filepathload As String
    Public appPath, parentPath As String
    Public abrgLabel As String, yieldText As String
    Public screenWidth As Object, screenHeight As Object, dpiRATIO As Object
    Public Title As Object, PrVersion As Object
    Public WriteOutput As Object
    Public CheckUpdate As Integer, ExpDate As Integer
    Public Net_Err As Integer, ErrorMsg As String
    Public company As String, family As String, cracked As String, seismic As String
    Public holedia As Single, AllLightWt As Single, SandLightWt As Single
    Public MinConc As Single, MaxConc As Single, kuncr As Single, kcr As Single
    Public hef_min As Single, hef_max As Single, Hc_min As Single
    Public c_min As Single, s_min As Single, aVseis As Single, aNseis As Single
    Public ESR As String, Expiration As String, Postcode As String
    ''' <summary>
    ''' Bounds run from 0 to 500, so each of these arrays holds 501 entries.
    ''' </summary>
    Public companyp(500) As String, familyp(500) As String, steelfamilyp(500) As String
    Public diap(500) As Single, hefp(500) As Single
    ''' <summary>
    ''' These arrays hold only 301 entries, 0 to 300. Any index above 300 throws
    ''' IndexOutOfRangeException, even where the arrays above would accept it.
    ''' </summary>
    Public tfixminp(300) As Single, tfixmaxp(300) As Single, lbp(300) As Single, lsp(300) As Single
    Public lcodep(300) As String, fyp(300) As String, futap(300) As String
    Public nloop As Integer, case3 As Single, tuncr As Object, tcr As Object, tuncrp As Object, tcrp As Object
    Public bondcat As Object, categorybond As Object, steelfamily As Object, ductile As Object, tuncroriginal As Object
    Public hefminbond As Single, hefmaxbond As Single, Tshort1 As Single, Tlong1 As Single, tcr1 As Single, tuncr1 As Single
    Public Tshort2 As Single, Tlong2 As Single, tcr2 As Single, tuncr2 As Single
    Public Tshort3 As Single, Tlong3 As Single
    Public tcr3 As Single
    Public tuncr3 As Single
    Public bond_uncr As Single
    Public tao As Object, tcrCode As Object, tuncrCode As Object, drill As Object, temp As Object, condition As Object, insp As Object
    Public PHIcondition As Single
    Public PHI_sust As Single
    Public PHIctp_bond As Single
    Public AllLightWtBond As Single, SandLightWtBond As Single
    Public hfactor As Single, mcr As Single, muncr As Single
    Public Hcmin As Single, cmin As Single, smin As Single, tfix As Single, tdrill As Single
    Public tfixmin As Single, tfixmax As Single
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until assigned. Indexing them before that throws
    ''' NullReferenceException.
    ''' </summary>
    Public tfixminv As String(), tfixmaxv As String()
    Public Nutot As Object, Nuratio As Object, Nuseism As Object, Nusust As Object
    Public Nunonseism As Object, Muxtot As Object, Muxratio As Object
    Public Muxseism As Object, Muxsust As Object, Muxnonseism As Object
    Public Muytot As Object, Muyratio As Object, Muyseism As Object, Muysust As Object, Muynonseism As Object
    Public Vuxtot As Object, Vuxratio As Object, Vuxseism As Object, Vuxnonseism As Object
    Public Vuytot As Object, Vuyratio As Object, Vuyseism As Object, Vuynonseism As Object
    Public Tutot As Object, Turatio As Object, Tuseism As Object, Tunonseism As Object
    Public Nuatt As Object, Vuxatt As Object, Vuyatt As Object
    Public omega As Object, PHIcv As Object, PHIcvp As Object, PHIctp As Object, PHIct As Object, PHIst As Object
    Public PHIsv As Object, PHIseis As Object
    Public Dr As Object, Area As Object
    Public exp_torque As Integer
    Public exp_torque_string As String
    Public Text1_Text As String
    ''' <summary>
    ''' Holds 601 messages, indices 0 to 600.
    ''' </summary>
    Public errortext(600) As String
    Public Splitting_Safe As String
    ''' <summary>
    ''' The trailing As Boolean applies to every name before it, so all six flags are Boolean and
    ''' start False.
    ''' </summary>
    Public Option1_Checked, Option2_Checked, Option3_Checked, Option4_Checked, Option5_Checked As Boolean, Option6_Checked As Boolean
    Public Option1_Visible As Boolean
    Public Text1_visible As Boolean
    Public label19_text As String
    Public label20_text As String
    Public label15_text As String
    Public label16_text As String
    Public label17_text As String
    Public label18_text As String
    Public label21_text As String
    Public label12_text As String
    Public label14_text As String
    Public label13_text As String
    Public label11_text As String
    Public label10_text As String
    Public label33_text As String
    Public label33_visible As Boolean
    Public panel3_visible As Boolean
    Public panel2_visible As Boolean

    ''' <summary>
    ''' The single As Object after sku also types prep9 through date9, so all of them are Object.
    ''' </summary>
    Public prep9, phn9, email9, pro9, comp9, date9, sku As Object, N As Object, NROW As Object, NCOL As Object
    Public SX As Object, SY As Object, CXRIGHT As Object, CXLEFT As Object, CYTOP As Object, CYBOTTOM As Object
    Public Hc As Object, arrtype As String

    ''' <summary>
    ''' One As Double covers the whole list, so all eight are Double and start at 0.
    ''' </summary>
    Public PLX, PLY, PLCLEFT, PLCRIGHT, PLCTOP, PLCBOTTOM, PRECCX, PRECCY As Double
    Public eccVX As Object, eccVY As Object, D As Object, Ase As Object, Abrg As Object
    Public Eh As Object, H As Object, txtD As Object, CB As Object
    Public indexb As Object, indexsteel As Object, Futa As Object, Fy As Object, StType As Object, Fc As Object
    Public epsc0 As Object, epscu As Object, lamb As Object, lamba As Object, lambabond As Object
    Public lambda As Object, lamb_pullout As Object, m As Object, category As Object, kcp As Object
    Public cacp As Object, CHIcnp As Object, CHIcp As Object, Tpp As Object, lambap As Object, Lep As Object
    Public PostCr As Object, PostTr As Object, Npcr As Object, Npuncr As Object, Npeq As Object, Npp As Object
    Public Vsap As Object, Vsapeq As Object, Vsa_nomp As Object
    Public id As Integer, idd As Integer, simp_id As Integer
    Public filenameid As Integer
    Public simpfilenameid As Integer
    Public D529, D629x, D629y, Tcb529, Vcb629x, Vcb629y As Object
    ''' <summary>
    ''' tension, shearx and sheary are Object, while iftension, ifshearx and ifsheary are Boolean.
    ''' </summary>
    Public tension, shearx, sheary As Object, ifplate As String, iftension, ifshearx, ifsheary As Boolean, interaction As Object
    Public CHARNcb, CHARNa, Ta, Tcb, Tsa, Tsb, Tpn, Tbasus As Object
    Public kc, cac, CHIcn, Tp As Object
    Public Vsax, Vsay, Vcpx, Vcpy, VcbgX, VcbgY As Object
    Public Max_anc_Vx, Max_anc_Vy As Object
    Public CompAbort As Boolean
    Public passALL As Double
    Public T_ratio, Vx_ratio, Vy_ratio As Single
    Public SDCat, code, LC, welded, D623 As Object
    Public secD34, secD84, secD8, secD529, secD622, secD3343a As String
    Public secD523, secD522, secD524, secD525, secD526, secD527 As String
    Public secD624, secD625, secD626, secD627, secD628, secD621, secD613 As String
    Public secD3342, secD629, secD3343a3a6, secD553, secD554, secD555 As String
    Public secD623, chapter12, figRD521, figRD529, figRD629, figRD621bCase3 As String
    Public figRD621ab, figRD551, tableD552 As String
    Public failuremodes(4) As String
    Public withattachment As Single = 0, withoverstrength As Single = 0, oncerundone As Single = 0
    ''' <summary>
    ''' Bounds are 0 to 10000 rows and 0 to 3 columns, so 10001 by 4 strings. Writing past row 10000
    ''' throws.
    ''' </summary>
    Public forprint(10000, 3) As String
    Public simp_forprint(10000, 3) As String
    Public forprintcounter As Integer, prntpagenumber As Integer
    Public simp_forprintcounter As Integer, simp_prntpagenumber As Integer
    Public i_button, jj, resultRowTop As Integer
    Public btn As Button
    Public nListCount, panelclearindex As Integer
    Public CaseX As Integer, CaseY As Integer
    ''' <summary>
    ''' All fifteen names are Double.
    ''' </summary>
    Public Uda, UAse, UCategory, Ukc, UCac, UVsa, UChicn, UNp, Ulamdaa, UTauuncr, UTaucr, ULe, Ufuta, Ufy, Uhef As Double
    Public UCompany, UName, UCondition, UType As String
    Public UisCracked, UisTorqueControlled, UisDuctile As Boolean
    ''' <summary>
    ''' The Anchors dialog's values as OK left them: slots 0-15 in the order of AnchorProperties_Load,
    ''' slots 16 on the selected AnchorList indices. Starts with the defaults Form1_Load sets.
    ''' </summary>
    Public AncPropSave() As String = {"Headed Bolt", "", "", "", "", "", "", "Hammer Drill", "180", "Dry", "Continuous", "110", "AWS D1.1 Grade B", "60000", "58000", "Yes"}
    Public disppagenumber, simp_disppagenumber, dispLeftMarg, dispRightMarg, dispTopMarg, dispBotMarg As Integer
    Public dispallowedL, dispallowedH, dispXLOC, dispYLOC As Integer
    Public simp_dispXLOC, simp_dispYLOC As Integer
    Public prnttext As String
    Public inch As Integer
    Public bodyleft, bodyright, bodytop, bodybot As Object
    Public headerleft, headerright, headertop, headerbot, headergap As Object
    Public sq_offset As Single
    ''' <summary>
    ''' The label and font are built when the module is first touched. Nothing in this module
    ''' disposes them.
    ''' </summary>
    Public lbl_company As Label = New Label()
    Public semiboldFont As System.Drawing.Font = New Font("Segoe UI Semibold", 10, FontStyle.Bold)
    ''' <summary>
    ''' This set belongs to the full report and the simp_ set to the short one. Keeping them
    ''' separate lets drawing on one leave the other untouched.
    ''' </summary>
    Public gfx As XGraphics, page As PdfPage, doc As PdfDocument
    Public simp_gfx As XGraphics, simppage As PdfPage, simpdoc As PdfDocument
    Public fmode As Single = 1
    Public run_Done, simprun_Done As Boolean
    Public utilmax As Double = 0
    Public utilductmax As Double = 0
    ''' <summary>
    ''' util_duct and util_strength take indices 0 to 4. The x and y strength arrays below stop at
    ''' 3.
    ''' </summary>
    Public util_duct(4) As Double
    Public util_strength(4) As Double
    Public util_xstrength(3) As Double
    Public util_ystrength(3) As Double
    Public ductcheckten As Single = 0, ductcheckshearx As Single = 0, ductchecksheary As Single = 0
    ''' <summary>
    ''' failuremodex and failuremodey hold four entries each, 0 to 3, one fewer than failuremodes.
    ''' </summary>
    Public otension As Single, failuremodex(3) As String, failuremodey(3) As String
    Public deffont As String = "Times New Roman"
End Module
