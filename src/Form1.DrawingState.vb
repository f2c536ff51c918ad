' Holds Form1's shared drawing resources and view state: fonts, pens, dash patterns, an arrow cap,
' pan and mouse-down coordinates, and two cursors built from embedded resources. It also defines
' the constructor, which builds the designer controls, the Dispose override, and a helper that
' turns a hex code string into a character.
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System
Imports System.IO
Imports System.Net.WebClient
Imports System.Net.Mail
Imports System.Management
Imports System.Array
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing.Font
Imports System.Drawing.FontFamily
Imports System.Drawing.Printing
Imports WindowsApplication1.My.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim instance As System.Net.WebClient = New System.Net.WebClient()

    Dim fromlabel As Single = 0
    Dim ANC_LABLE As Integer = 1

    Dim textfont As System.Drawing.Font = New Drawing.Font("Microsoft Sans Serif", 10)
    Dim textfont2 As System.Drawing.Font = New Drawing.Font("Microsoft Sans Serif", 8)
    Dim textfont2a As System.Drawing.Font = New Drawing.Font("Microsoft Sans Serif", 7)

    Dim textfont3 As System.Drawing.Font = New Drawing.Font("Microsoft Sans Serif", 11)

    ''' <summary>
    ''' Dash patterns are dash and gap lengths in pen widths: dashs1 alternates dash 5, gap 5, dash
    ''' 1, gap 5, and dashs2 has even 5/5 dashes.
    ''' </summary>
    Dim dashs1() As Single = {5, 5, 1, 5}
    Dim dashs2() As Single = {5, 5, 5, 5}

    Dim gridPen As Pen = New Pen(Color.White, 1)
    Dim arrowPen As Pen = New Pen(Color.Blue, 1)
    Dim arrowPen2 As Pen = New Pen(Color.Navy, 2)
    Dim arrowPenVx As Pen = New Pen(Color.DarkGreen, 1)
    Dim arrowPenVy As Pen = New Pen(System.Drawing.Color.DarkRed, 1)
    Dim arrowPenV As Pen = New Pen(System.Drawing.Color.DarkBlue, 1)
    Dim blackPen As Pen = New Pen(Color.Black, 2)
    Dim grayPen As Pen = New Pen(Color.DimGray, 2)

    Dim arrowcap As CustomLineCap = New AdjustableArrowCap(3, 3)
    Dim center(2) As Double
    Dim v1(2) As Double
    Dim v2(2) As Double
    Dim angle As Single = 0
    Dim angi As Single = 0

    Dim numkeypress As Single = 0

    Dim panstartx As Single = 0
    Dim panstarty As Single = 0
    Dim panx As Single = 0
    Dim pany As Single = 0

    Dim wheeldownx As Single = 0
    Dim wheeldowny As Single = 0
    Dim msdownx As Single = 0
    Dim msdowny As Single = 0

    ''' <summary>
    ''' This is the square root of the width and height product, so 400 by 900 gives 600.
    ''' </summary>
    Dim diagonal As Single = Math.Sqrt(originalwidth * originalheight)

    ''' <summary>
    ''' Field initializers run in declaration order, so ms and ms2 must stay above pancur and
    ''' magcur, which read from them.
    ''' </summary>
    Dim ms As New MemoryStream(My.Resources.hand15_19)
    Dim ms2 As New MemoryStream(My.Resources.aero_prec)
    Dim pancur As New Cursor(ms)
    Dim magcur As New Cursor(ms2)

    Dim delf As Double = 1

    Dim numoftimes As Single = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Parses the string as hex and keeps only its low byte, so "F041" becomes &amp;H41, which is
    ''' "A"; non-hex input throws.
    ''' </summary>
    Private Function fromPUA(ByVal PUAChar As String) As Char
        Dim u16 As UInteger = Convert.ToUInt32(PUAChar, 16)
        u16 = &HFF And u16
        Return ChrW(u16)
    End Function

    Dim pens As New Pen(Color.DarkBlue, 1.2!)

End Class
