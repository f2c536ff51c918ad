Imports PdfSharp.Fonts

''' <summary>
''' PDFsharp finds no fonts on Linux by itself. The reports' "Symbol" font is Wine's symbol.ttf, where
''' f l t p Y e are the Greek letters the report means; every other family (deffont and any font
''' chosen for the report) is the TrueType file fontconfig matches to it, else Liberation Serif, which
''' has the metrics of Times New Roman.
''' </summary>
Public Class ReportFontResolver
    Implements IFontResolver

    ''' <summary>
    ''' Sets the resolver once; the program's start and the Output class both call this before their
    ''' first XFont.
    ''' </summary>
    Public Shared Sub Register()
        If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New ReportFontResolver()
    End Sub

    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        If familyName = "Symbol" Then Return New FontResolverInfo("/usr/share/wine/fonts/symbol.ttf", bold, italic)
        ' fontconfig gives the installed file of the family or of its metric alias ("Times New Roman" is
        ' Liberation Serif); a "-" would end the family in its pattern.
        Using fc = Process.Start(New ProcessStartInfo("fc-match", "-f %{file} """ & familyName.Replace("-", "\-") & If(bold, ":bold", "") & If(italic, ":italic", "") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim file = fc.StandardOutput.ReadToEnd()
            fc.WaitForExit()
            If file.EndsWith(".ttf", StringComparison.OrdinalIgnoreCase) Then Return New FontResolverInfo(file)
        End Using
        Return New FontResolverInfo("/usr/share/fonts/truetype/liberation/LiberationSerif-" & If(bold, If(italic, "BoldItalic", "Bold"), If(italic, "Italic", "Regular")) & ".ttf")
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return System.IO.File.ReadAllBytes(faceName)
    End Function
End Class
