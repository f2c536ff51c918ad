' Holds the fields of a partial Windows Forms dialog: column layouts for text rows, a few flags
' and the component container that disposal releases.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AnchorProperties
    Inherits System.Windows.Forms.Form

    Dim rodlistitems() As String = {}
    Dim showemb As Int16 = 0
    Dim loaded As Int16 = 0
    Dim check As String = "go"
    ''' <summary>
    ''' A negative width left-aligns each value in a 20-character column, so "A", "B", "C" fill a
    ''' 60-character row; a longer value is not cut and shifts later columns right.
    ''' </summary>
    Dim adhesiveFormat As String = "{0,-20}{1,-20}{2,-20}"
    Dim undercutFormat As String = "{0,-20}{1,-20}{2,-20}{3,-20}{4,-20}{5,-20}{6,-12}"
    Dim expansionFormat As String = "{0,-20}{1,-20}{2,-20}{3,-20}{4,-20}{5,-12}"
    Dim screwFormat As String = "{0,-20}{1,-20}{2,-20}{3,-20}{4,-20}{5,-12}"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
