' Declares the shared state of a Windows Forms window. Single-precision position, size and scale
' fields hold the layout of a drawing rendered onto a bitmap, and further fields hold zoom and pan
' state for that drawing. Input controls are declared WithEvents so handlers can bind to them, and
' two native Win32 functions are imported. All of these are class-level fields, so every method of
' the partial class reads and writes the same values.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.IO
Imports System
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Management
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Net
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'WEB LINK
    'Arrangenment Drawing Declarations
    Dim checkPrint As Integer
    ''' <summary>
    ''' Because the bitmap and Graphics fields live on the form, they persist between calls and must
    ''' be disposed and recreated, not just reassigned.
    ''' </summary>
    Dim bmp As Bitmap
    Dim sendervar As Object
    Dim graphvar As System.Windows.Forms.PaintEventArgs
    ''' <summary>
    ''' These are Integer; when combined with the Single fields below, VB widens the result to
    ''' Single.
    ''' </summary>
    Dim NACH1, NROW1, NCOL1 As Integer
    ''' <summary>
    ''' One As clause on a comma list types every name in it, so all six are Single.
    ''' </summary>
    Dim SCOL1, SROW1, TPCA1, BMCA1, LTCA1, RTCA1 As Single
    Dim LABEL As Integer
    Dim XL0, YL0, XLOC0, YLOC0, ADIAM As Single
    Dim XLOC, YLOC, A1XLOC, A1YLOC As Single
    Dim AXLOC, AYLOC As Single
    Dim GXLOC1, GYLOC1, GXLOC2, GYLOC2 As Single
    Dim ARXLOC1, ARYLOC1, ARXLOC2, ARYLOC2 As Single
    Dim TXTXLOC, TXTYLOC, TXTLOCFAC As Single
    Dim P_LX, P_LY, P_LX0, P_LY0, P_XLOC, P_YLOC As Single
    Dim PR_EX, PR_EY, PR_EX0, PR_EY0, PR_XC, PR_YC As Single
    Dim ANC_XC, ANC_YC As Single
    Dim PCLT, PCRT, PCTP, PCBM, PCLT0, PCRT0, PCTP0, PCBM0 As Single
    Dim LX, LY, LXR, LYR, SCALER As Single
    Dim NLX, NLY, NSCOL, NSROW, NTPCA, NBMCA, NLTCA, NRTCA As Single
    Dim g As System.Drawing.Graphics
    Dim pic As Bitmap


    'Zoom & Pan Arrangenent Drawing Declarations
    Dim originalwidth As Single
    Dim originalheight As Single
    Dim radius As Single
    Dim zr As Graphics
    Dim zoominrect As Bitmap
    ''' <summary>
    ''' This is the only Double here, so assigning it to a Single field narrows precision.
    ''' </summary>
    Dim del As Double
    Dim scalein As Integer

 
    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers; assigning a new control to the field moves
    ''' those handlers to it automatically.
    ''' </summary>
    Friend WithEvents tfix_Box As System.Windows.Forms.TextBox
    Friend WithEvents tfix_Label As System.Windows.Forms.Label
    Friend WithEvents Adhesive_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Drillbox As ComboBox
    Friend WithEvents TempBox As ComboBox
    Friend WithEvents CondBox As ComboBox
    Friend WithEvents SpInBox As ComboBox
    Friend WithEvents Drill_Label As Label
    Friend WithEvents Temp_Label As Label
    Friend WithEvents Cond_Label As Label
    Friend WithEvents SpIn_Label As Label
    Friend WithEvents Steel_Label As Label
    Friend WithEvents SteelType_Combo As ComboBox
    Friend WithEvents futa_Label As Label
    Friend WithEvents Ductile_Label As Label
    Friend WithEvents fy_Label As Label
    Friend WithEvents Ductile_Box As System.Windows.Forms.ComboBox
    Friend WithEvents SteelText_Box As TextBox
    Friend WithEvents CS_Label As Label
    Friend WithEvents ArrangementPanel As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TakeSnap As System.Windows.Forms.Button
    Friend WithEvents ReportFont As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Hc_Box As TextBox

    ''' <summary>
    ''' The empty body is replaced by a marshalled call into user32; all four parameters pass as
    ''' 32-bit integers.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' This releases mouse capture held by a window on the calling thread; the native nonzero
    ''' result maps to True.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")>
    Public Shared Function ReleaseCapture() As Boolean
    End Function
End Class
