Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Output
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base class is disposed in Finally, so it still runs if disposing the component
        ' container throws.
        Try
            ' The component container is disposed only on an explicit Dispose call, when disposing
            ' is True, because during finalization other managed objects may already have been
            ' finalized; components stays Nothing if the designer added no container-owned
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the partial class attach event handlers to these
    ''' controls, and assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LastIconButton As Button
    Friend WithEvents NextIconButton As Button
    Friend WithEvents PreviousIconButton As Button
    Friend WithEvents FirstIconButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents FirstButton As Button
    Friend WithEvents PreviousButton As Button
    Friend WithEvents NextButton As Button
    Friend WithEvents LastButton As Button
    Friend WithEvents PrintButton As Button
    Friend WithEvents simp_PrintButton As Button
    Friend WithEvents SimpleOutputButton As Button
    Friend WithEvents DetailedOutputButton As Button
    Friend WithEvents simp_LastButton As Button
    Friend WithEvents simp_NextButton As Button
    Friend WithEvents simp_PreviousButton As Button
    Friend WithEvents simp_FirstButton As Button
    Friend WithEvents simp_LastIconButton As Button
    Friend WithEvents simp_NextIconButton As Button
    Friend WithEvents simp_PreviousIconButton As Button
    Friend WithEvents simp_FirstIconButton As Button
    Friend WithEvents Label2 As Label

    ''' <summary>
    ''' These field initializers run before the constructor body, so deffont is read before
    ''' InitializeComponent.
    ''' </summary>
    Public regTBFont As New XFont(deffont, 10, XFontStyleEx.Regular)
    ''' <summary>
    ''' XFont sizes are in points, so regTBFont and regTB2Font differ only by one point of size.
    ''' </summary>
    Public regTB2Font As New XFont(deffont, 11, XFontStyleEx.Regular)
    Dim grayPen As XPen = New XPen(XColors.DimGray, 2.5)
    Dim TablePen As XPen = New XPen(XColors.SlateGray, 1)
    Dim TablePen2 As XPen = New XPen(XColors.Black, 0.75)
    Public regFont As New XFont(deffont, 11, XFontStyleEx.Regular)
    Public regSPFont As New XFont(deffont, 9, XFontStyleEx.Regular)
    Public regSPFont_sqrt As New XFont(deffont, 7, XFontStyleEx.Regular)
    ''' <summary>
    ''' regSLFont and regSLFont_BL name the Symbol font directly, so changing deffont does not
    ''' affect them.
    ''' </summary>
    Private regSLFont As New XFont("Symbol", 11, XFontStyleEx.Regular)
    Dim Litalics As New XFont("French Script MT", 12, XFontStyleEx.Italic)
    Public regFont_BL As New XFont(deffont, 12, XFontStyleEx.Bold)
    Public regSPFont_BL As New XFont(deffont, 9, XFontStyleEx.Bold)
    Public regFont_UL As New XFont(deffont, 11, XFontStyleEx.Underline)
    Dim regSLFont_BL As New XFont("Symbol", 13, XFontStyleEx.Bold)
    Public HFFont As New XFont(deffont, 11, XFontStyleEx.Bold)
    Public HFItalicFont As New XFont(deffont, 11, XFontStyleEx.Italic)
    Dim blackBrush As New XSolidBrush(XColors.Black)
    ''' <summary>
    ''' At 0.5 this is the thinnest pen here, under TablePen2 at 0.75, TablePen at 1 and grayPen at
    ''' 2.5.
    ''' </summary>
    Dim SqrtPen As New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.5)


    ''' <summary>
    ''' These Integer fields hold 0 until assigned.
    ''' </summary>
    Dim LeftMarg, RightMarg, allowedL, TopMarg, BotMarg As Integer
    Dim dY As Integer = 15
    Dim allowedH As Integer

    Dim XLOC As Integer
    Dim dX As Integer = 5
    Dim YLOC As Integer
    Dim dYincSub As Integer = 5
    Dim dYincSup As Integer = 1
    Dim dYincgrk As Integer = 2
    Dim prnttext As String
    ''' <summary>
    ''' SizeF fields start as empty sizes, with width and height both 0.
    ''' </summary>
    Dim stringsize, stringSPsize As SizeF
    Dim currentpage As Integer



    ''' <summary>
    ''' This reads the version of the running assembly at construction time.
    ''' </summary>
    Dim VersionInfo As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
    Dim PrVersion As String = VersionInfo.Major & "." & VersionInfo.Minor & "." & VersionInfo.Build
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 2 x 6 values, drawwater 2 x 3 and
    ''' drawpassive 2 x 5.
    ''' </summary>
    Dim drawbackfill(1, 5) As Single
    Dim drawwater(1, 2) As Single
    Dim drawpassive(1, 4) As Single
    Dim drawsurcharge As Single
    ''' <summary>
    ''' These Singles start at 0, and when a Single result is assigned back to one of the Integer
    ''' position fields, VB rounds it to the nearest integer with ties going to even, so 2.5 becomes
    ''' 2 and 3.5 becomes 4.
    ''' </summary>
    Dim XLOC0, YLOC0 As Single
    Dim SCALER As Single

    ''' <summary>
    ''' By the time InitializeComponent runs, every field initializer above has run, so the fonts,
    ''' pens and brush exist before any control is created and any handler can fire.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
