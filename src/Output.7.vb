Imports System
Imports System.Drawing.Printing
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf


Partial Public Class Output
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposes the caller's graphics first; because the parameters are ByRef, the caller gets back
    ''' the last page and graphics set here.
    ''' </summary>
    Public Sub writePageNo(ByRef doc, ByRef page, ByRef gfx)
        gfx.Dispose()
        Dim num As String = doc.Pages.Count.ToString
        ' doc, page, gfx and i are all untyped, so these calls bind late and the file builds only
        ' with Option Strict Off.
        Dim i As Object
        For i = 0 To doc.Pages.Count - 1
            gfx = XGraphics.FromPdfPage(page)
            page = doc.Pages(i)
            Dim pageNum As String = i.ToString
            If i = 0 Then
                pageNum = doc.Pages.Count.ToString
            End If
            Dim st As String = "Page " + pageNum + " of " + num
            ' Measuring the label right-aligns it: with bodyright at 540 and a width of 60,
            ' drawing starts at 480.
            Dim sizepage As XSize = gfx.MeasureString(st, regFont)
            gfx.DrawString(st, regFont, XBrushes.Black, bodyright - sizepage.Width, dispTopMarg + dispallowedH + 0.26 * inch)
        Next i
        gfx.Dispose()
    End Sub

    Private Sub FooterDisplay(ByVal footergraph As XGraphics, ByVal number As Integer)
        Dim xfoot As Integer
        ' Two-digit page numbers shift the label 9 units further left; three or more digits get
        ' the same offset as two.
        If number < 10 Then
            xfoot = 75
        Else
            xfoot = 84
        End If
        footergraph.DrawString("Sample Structural Consultants Inc. | 100 Main Street, Springfield, ST 00000", HFFont, blackBrush, dispLeftMarg, 1056 - dispBotMarg + 10)
        ' The label ends in "of " with no total after it.
        footergraph.DrawString("Page " & number & " of ", HFFont, blackBrush, 816 - dispRightMarg - xfoot, 1056 - dispBotMarg + 10)
    End Sub

    ''' <summary>
    ''' Draws exactly what FooterDisplay draws; change both together.
    ''' </summary>
    Private Sub simp_FooterDisplay(ByVal footergraph As XGraphics, ByVal number As Integer)
        Dim xfoot As Integer
        If number < 10 Then
            xfoot = 75
        Else
            xfoot = 84
        End If
        footergraph.DrawString("Sample Structural Consultants Inc. | 100 Main Street, Springfield, ST 00000", HFFont, blackBrush, dispLeftMarg, 1056 - dispBotMarg + 10)
        footergraph.DrawString("Page " & number & " of ", HFFont, blackBrush, 816 - dispRightMarg - xfoot, 1056 - dispBotMarg + 10)
    End Sub


    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub SimpleOutputButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleOutputButton.Click

    End Sub

    Private Sub DetailedOutputButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailedOutputButton.Click

    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click

    End Sub

    Private Sub simp_FirstButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_FirstButton.Click

    End Sub

    Private Sub simp_PreviousButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles simp_PreviousButton.Click

    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextButton.Click

    End Sub

    Private Sub LastButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LastButton.Click

    End Sub

End Class
