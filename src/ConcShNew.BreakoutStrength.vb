' Computes the concrete breakout shear capacity of an anchor layout at three anchor lines, under
' the ACI 318 editions named in the code, and reports the governing one. One line is loaded
' perpendicular to the edge and two are loaded parallel to it. ConcSh11 reads module-level inputs
' (N, Hc, code, indexb, Fc, the strength factors and the line shears V_line, V_line21 and
' V_line22) and the cracking controls on the MaterialProperties form, so these must be set before
' the call. It writes its results back to module-level fields: the line capacities, the
' modification factors and effective geometry for reporting, the governing capacity Vcb_gov and
' the highest utilization util_V.
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.CompilerServices
Imports System.Math, System.Convert
Partial Public Module ConcShNew

    'V_line is the shear on the line closest to the edge

    Sub ConcSh11(ByVal V_applied As Single, ByVal gfactor As Single, ByVal gfactor21 As Single, ByVal gfactor22 As Single, ByVal eccn As Single, ByVal CA11 As Single, ByVal CA21 As Single, ByVal CA22 As Single, ByVal S2 As Single, ByVal NLine2 As Single, ByVal P1CA11 As Single, ByVal P1CA21 As Single, ByVal P1CA22 As Single, ByVal S11 As Single, ByVal NLine11 As Single, ByVal P2CA11 As Single, ByVal P2CA21 As Single, ByVal P2CA22 As Single, ByVal S12 As Single, ByVal NLine12 As Single)

        CHARVcb = "Vcb"
        If N > 1 Then CHARVcb = "Vcbg"

        Vcb_gov = 0
        Dim CA1, CA2, C1, CA As Single
        Dim C2, A1, A1N1, S, Wpar, Hpar As Single
        Dim NLine As Integer
        CA1 = CA11
        CA2 = Min(CA21, CA22)

        Dim n_limiting, k As Integer
        Dim util_line1, util_line2a, util_line2b As Single

        n_limiting = 0
        ' n_limiting counts how many of the two side distances and the member thickness fall below
        ' 1.5 times the edge distance, and CA is reduced only when all three do. Example: CA11=10,
        ' CA21=12, CA22=8, Hc=9 and S2=6 give a count of 3, so CA = max(8, 5.33, 6, 2) = 8.
        If CA21 < 1.5 * CA1 Then n_limiting = n_limiting + 1
        If CA22 < 1.5 * CA1 Then n_limiting = n_limiting + 1
        If Hc < 1.5 * CA1 Then n_limiting = n_limiting + 1
        red_ca1_per = False
        CA = CA1
        If n_limiting > 2 Then CA = Max(Max(CA21 / 1.5, CA22 / 1.5), Max(Hc / 1.5, S2 / 3))
        If n_limiting > 2 Then red_ca1_per = True
        CAper = CA

        'direction is perpendicular to edge
        'For baseplate away from surface effective area is reduced
        Wper = S2 * (NLine2 - 1) + Min(CA21, 1.5 * CA) + Min(CA22, 1.5 * CA)
        ' Width is the anchor row plus each side distance capped at 1.5·CA, and depth is Hc capped
        ' at 1.5·CA. With the example and NLine2=2, Wper = 6 + 12 + 8 = 26, Hper = 9 and A1 = 234.
        Hper = Min(Hc, 1.5 * CA)
        A1 = Wper * Hper

        ' A1N1 is the single-anchor reference area, 4.5·64 = 288 in the example. For more than one
        ' line, A1 is then capped at 1.5·CA times a width allowing 3·CA per spacing: 12·(24 + 12 +
        ' 8) = 528, so 234 is kept.
        A1N1 = 4.5 * CA ^ 2
        ' A1N1 is used to be consistent with the design manual, or deviate from ACI code
        If (NLine2 > 1) And (A1 > (1.5 * CA * (1.5 * CA * ((NLine2 - 2) * 2 + 2) + Min(CA21, 1.5 * CA) + Min(CA22, 1.5 * CA)))) Then A1 = (1.5 * CA * (1.5 * CA * ((NLine2 - 2) * 2 + 2) + Min(CA21, 1.5 * CA) + Min(CA22, 1.5 * CA)))

        ' Le is min(H, 8D) for indexb up to 4 and Lep above that.
        If indexb < 5 Then Le = Min(H, 8 * D)
        If indexb > 4 Then Le = Lep

        ' Welded attachments with D623 set, indexb below 4 and spacing of at least 2.5 use
        ' coefficient 8 instead of 7. The 2011, 2014 and 2019 editions also cap the basic strength
        ' by the 9·λ·√Fc·CA^1.5 term, while other editions use the first term alone.
        If indexb < 4 And welded = "Yes" And D623 = "Yes" And S2 >= 2.5 Then
            Vcb1per = 8 * (Le / D) ^ 0.2 * D ^ 0.5 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
            Vcb2per = 9 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
            If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then Vcbper = Min(Vcb1per, Vcb2per) Else Vcbper = Vcb1per
        Else
            Vcb1per = 7 * (Le / D) ^ 0.2 * D ^ 0.5 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
            Vcb2per = 9 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
            If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then Vcbper = Min(Vcb1per, Vcb2per) Else Vcbper = Vcb1per
        End If


        C1 = 1
        If N > 1 Then
            ' The eccentricity factor applies only to groups: eccn=2 with CA=8 gives 1/(1 + 4/24)
            ' = 0.857. The value is stored before the clamp.
            C1 = 1 / (1 + 2 * Abs(eccn) / (3 * CA))
            CHIecVper = C1
            If C1 > 1 Then C1 = 1
        End If

        ' Side-edge factor: CA2=8 with CA=8 gives 0.7 + 0.3·8/12 = 0.9.
        If CA2 < 1.5 * CA Then C2 = 0.7 + 0.3 * (CA2 / (1.5 * CA))
        If CA2 >= 1.5 * CA Then C2 = 1
        CHIedVboth = C2

        Dim C3 As Single

        ' The cracking factor comes from the form: 1.4 when uncracked, otherwise 1, 1.2 or 1.4
        ' depending on the chosen edge option.
        If MaterialProperties.ConCrack_Combo.Text = "No" Then C3 = 1.4
        If MaterialProperties.ConCrack_Combo.Text = "Yes" Then
            If MaterialProperties.EdgeOption1.Checked = True Then C3 = 1
            If MaterialProperties.EdgeOption2.Checked = True Then C3 = 1.2
            If MaterialProperties.EdgeOption3.Checked = True Then C3 = 1.4
        End If
        CHICVboth = C3


        Dim C4 As Single
        If code = "ACI 318-05" Then
            C4 = 1
        Else
            ' The thickness factor is skipped for ACI 318-05. With Hc=9 and CA=8 it is √(12/9) =
            ' 1.155; the raw value is reported, then floored at 1.
            If Hc < 1.5 * CA Then C4 = (1.5 * CA / Hc) ^ 0.5
            If Hc >= 1.5 * CA Then C4 = 1
        End If
        CHIhVper = C4
        If C4 < 1 Then C4 = 1

        If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then
            ' PHIseis multiplies the capacity only for editions other than 2011, 2014 and 2019.
            VcbgF1 = PHIcv * Vcbper * (A1 / A1N1) * C2 * C1 * C3 * C4
        Else
            VcbgF1 = PHIcv * PHIseis * Vcbper * (A1 / A1N1) * C2 * C1 * C3 * C4
        End If

        util_line1 = Abs(V_line) / VcbgF1


        For k = 1 To 2
            ' Each side line loads its inputs into the same locals, and C1 temporarily holds the
            ' second side distance P1CA22 or P2CA22 until it is reset to 1 below.
            If k = 1 Then CA1 = P1CA11 : CA2 = P1CA21 : C1 = P1CA22 : S = S11 : NLine = NLine11 Else CA1 = P2CA11 : CA2 = P2CA21 : C1 = P2CA22 : S = S12 : NLine = NLine12

            n_limiting = 0
            If CA2 < 1.5 * CA1 Then n_limiting = n_limiting + 1
            If C1 < 1.5 * CA1 Then n_limiting = n_limiting + 1
            If Hc < 1.5 * CA1 Then n_limiting = n_limiting + 1
            red_ca1_par1 = False
            red_ca1_par2 = False
            CA = CA1
            If n_limiting > 2 Then CA = Max(Max(CA2 / 1.5, C1 / 1.5), Max(Hc / 1.5, S / 3))
            If n_limiting > 2 And k = 1 Then red_ca1_par1 = True
            If n_limiting > 2 And k = 2 Then red_ca1_par2 = True

            'For baseplate away from surface effective area is reduced
            Wpar = S * (NLine - 1) + Min(CA2, 1.5 * CA) + Min(C1, 1.5 * CA)
            Hpar = Min(Hc, 1.5 * CA)
            ' The CA and area dimensions of each side line are kept for reporting.
            If k = 1 Then CApar1 = CA : Wpar1 = Wpar : Hpar1 = Hpar Else CApar2 = CA : Wpar2 = Wpar : Hpar2 = Hpar
            A1 = Wpar * Hpar

            A1N1 = 4.5 * CA ^ 2
            If NLine > 1 And A1 > (1.5 * CA * (1.5 * CA * ((NLine - 2) * 2 + 2) + Min(CA2, 1.5 * CA) + Min(C1, 1.5 * CA))) Then A1 = (1.5 * CA * (1.5 * CA * ((NLine - 2) * 2 + 2) + Min(CA2, 1.5 * CA) + Min(C1, 1.5 * CA)))


            If indexb < 5 Then Le = Min(H, 8 * D)
            If indexb > 4 Then Le = Lep

            If indexb < 4 And welded = "Yes" And D623 = "Yes" And S >= 2.5 Then
                Vcb1par = 8 * (Le / D) ^ 0.2 * D ^ 0.5 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
                Vcb2par = 9 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
                If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then Vcbpar = Min(Vcb1par, Vcb2par) Else Vcbpar = Vcb1par
                If k = 1 Then Vcbpar1 = Vcbpar
                If k = 2 Then Vcbpar2 = Vcbpar
            Else
                Vcb1par = 7 * (Le / D) ^ 0.2 * D ^ 0.5 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
                Vcb2par = 9 * lamba * Fc ^ 0.5 * CA ^ 1.5 / 1000
                If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then Vcbpar = Min(Vcb1par, Vcb2par) Else Vcbpar = Vcb1par
                If k = 1 Then Vcbpar1 = Vcbpar
                If k = 2 Then Vcbpar2 = Vcbpar
            End If


            ' Side lines use no eccentricity factor and no side-edge factor C2, and they reuse the
            ' cracking factor C3 computed for the perpendicular line.
            C1 = 1

            If code = "ACI 318-05" Then
                C4 = 1
            Else
                If Hc < 1.5 * CA Then C4 = (1.5 * CA / Hc) ^ 0.5
                If Hc >= 1.5 * CA Then C4 = 1
            End If
            If k = 1 Then CHIhVpar1 = C4
            If k = 2 Then CHIhVpar2 = C4

            If C4 < 1 Then C4 = 1

            If N = 1 Then gfactor21 = 1 : gfactor22 = 1
            'For gr the break down happens at the compression resultant
            'not at edge
            If code = "ACI 318-11" Or code = "ACI 318-14" Or code = "ACI 318-19" Then
                ' The factor 2 doubles the capacity for load parallel to the edge.
                If k = 1 Then VcbgF21 = 2 * PHIcv * Vcbpar * (A1 / A1N1) * C1 * C3 * C4
                If k = 2 Then VcbgF22 = 2 * PHIcv * Vcbpar * (A1 / A1N1) * C1 * C3 * C4
            Else
                If k = 1 Then VcbgF21 = 2 * PHIcv * PHIseis * Vcbpar * (A1 / A1N1) * C1 * C3 * C4
                If k = 2 Then VcbgF22 = 2 * PHIcv * PHIseis * Vcbpar * (A1 / A1N1) * C1 * C3 * C4
            End If
        Next

        ' The demand on each side line is divided by that line's capacity, just as the
        ' perpendicular line's was.
        util_line2a = Abs(V_line21) / VcbgF21
        util_line2b = Abs(V_line22) / VcbgF22

        If Vcb_gov = 0 Then
            ' The capacity reported is the one on the line with the highest ratio. The
            ' perpendicular line wins a tie, and the first side line a tie of the side lines.
            If util_line1 >= Max(util_line2a, util_line2b) Then Vcb_gov = VcbgF1
            If util_line2a > util_line1 And util_line2a >= util_line2b Then Vcb_gov = VcbgF21
            If util_line2b > Max(util_line1, util_line2a) Then Vcb_gov = VcbgF22
        End If

        ' util_V is the largest of the three ratios, whichever capacity was reported as governing.
        util_V = Max(util_line1, Max(util_line2a, util_line2b))

    End Sub

End Module
