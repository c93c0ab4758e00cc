' Prints one page of a foundation sliding-stability check by drawing onto the page's Graphics in
' fixed coordinates. The common page frame comes from PrintArea, GridLine, DateTime, PageNomber,
' PageFootor and ANTEI, and then the loads V, H and M are listed. After that the page shows Hu =
' Cφ·Ae + V·f, Ae = (B − 2e)·D and Fs = Hu / H, with the NG or OK verdict, a note when the factor
' falls short, and a legend of symbols. Printed values come as preformatted strings from PR and
' PTEXT, while the verdict and note tests read the numbers C(47) and D(0).
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument9_PrintPage(ByVal sender As Object,
         ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument9.PrintPage
        ' PNO is a form-level counter raised on every PrintPage event, before any of the page
        ' frame is drawn.
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)

        With e.Graphics
            ' Str gives a non-negative number a leading space, so BPNON is printed offset slightly
            ' at the page's bottom-left corner.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            Call ANTEI(e.Graphics)

            Y5 = 160
            X5 = 450
            .DrawString("    (2)　滑動に対する安定計算", FONTAP, Brushes.Black, 116, 100)
            Dim TX1 As SizeF = .MeasureString("ＨB ", FONTAP)
            ' LINE1 is reused throughout as the width of the current label, so each "＝" column
            ' lines up just after its symbol.
            LINE1 = TX1.Width

            ' ----------------------------------------------------
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ " & PR(344) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)

            .DrawString("Ｈ", FONTAP, Brushes.Black, X5, Y5 + 56)
            .DrawString("＝ " & PR(345) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)

            .DrawString("Ｍ", FONTAP, Brushes.Black, X5, Y5 + 80)
            .DrawString("＝ " & PR(343) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)

            ' --------------------------------------------------
            X5 = 188 : Y5 = 314
            Dim TX3 As SizeF = .MeasureString("Ｈu ", FONTAP)
            LINE1 = TX3.Width
            TX3 = .MeasureString("Ｈu ＝ ", FONTAP)
            LINE2 = TX3.Width

            ' The substitution line follows the order of Cφ·Ae + V·f: PTEXT(17) stands for Cφ,
            ' PR(354) for Ae (printed below in m²), PR(344) for V (listed above) and PTEXT(15) for
            ' f.
            PTEXT(49) = "＝ " & PTEXT(17) & " × " & PR(354) & " ＋ " & PR(344) & " × " & PTEXT(15)
            ' ********************************************************
            .DrawString("Ｈu ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ Ｃφ・Ａe ＋ Ｖ・ｆ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(PTEXT(49), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            .DrawString("＝ " & PR(355) & " " & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 72)

            ' --------------------------------------------------
            Y5 = Y5 + 72
            TX3 = .MeasureString("Ａe ", FONTAP)
            LINE1 = TX3.Width
            TX3 = .MeasureString("Ａe ＝ ", FONTAP)
            LINE2 = TX3.Width
            TX3 = .MeasureString("＝ " & PR(354) & " m ", FONTAP)
            LINE3 = TX3.Width

            ' Only the magnitude of C(50) is shown, with three decimals, so for example −0.25
            ' prints as "0.250" inside (B − 2 × e).
            DAT1 = Format(Math.Abs(C(50)), "###,##0.000")
            PTEXT(50) = "＝ （" & PR(349) & " － 2 × " & DAT1 & " ）× 1.000 "
            ' ********************************************************
            .DrawString("Ａe ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝（Ｂ－２・ｅ）・Ｄ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(PTEXT(50), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            .DrawString("＝ " & PR(354) & " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 72)
            ' The superscript "2" is placed at the measured end of "＝ PR(354) m ", pulled back 4
            ' units and raised 2, which makes the unit read as m².
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 - 4, Y5 + 70)

            ' --------------------------------------------------
            Y5 = Y5 + 40
            TX3 = .MeasureString("Ｆs ", FONTAP)
            LINE1 = TX3.Width
            TX3 = .MeasureString("Ｆs ＝ ", FONTAP)
            LINE2 = TX3.Width
            TX3 = .MeasureString(" Ｈu ", FONTAP)
            LINE3 = TX3.Width

            ' ********************************************************
            .DrawString("Ｈu", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 64, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 80, X5 + LINE2 + LINE3, Y5 + 80)
            .DrawString("Ｆs ＝ ", FONTAP, Brushes.Black, X5, Y5 + 72)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 80, stringFormat01)

            TX3 = .MeasureString(" " & PR(355) & " ", FONTAP)
            ' LINE4 takes the wider of the padded PR(355) and PR(345) strings, so the fraction bar
            ' covers the longer of the numerator and denominator.
            If TX3.Width < .MeasureString(" " & PR(345) & " ", FONTAP).Width Then
                LINE4 = .MeasureString(" " & PR(345) & " ", FONTAP).Width
            Else
                LINE4 = .MeasureString(" " & PR(355) & " ", FONTAP).Width
            End If

            ' The verdict compares the number C(47) with 1.5 but shows the string PR(347); exactly
            ' 1.5 counts as OK, and 1.42 gives NG.
            If C(47) < 1.5 Then
                DAT1 = " ＝ " & PR(347) & " ＜ 1.5 ----- NG"
            Else
                DAT1 = " ＝ " & PR(347) & " ≧ 1.5 ----- OK"
            End If

            .DrawString(PR(355), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 100, stringFormat01)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 108)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 116, X5 + LINE2 + LINE4, Y5 + 116)
            .DrawString(PR(345), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 116, stringFormat01)

            ' The notes begin 148 units below the Fs block.
            Y5 = Y5 + 148
            ' The notes cover C(47) below 1, or from 1 to just under 1.5 when D(0) is 1 or 3.
            ' Any other case prints no note and leaves Y5 unchanged.
            If C(47) < 1 Then
                .DrawString("* 滑動に対する安全率が不足しています。", FONTAP, Brushes.Black, X5, Y5)
                Y5 = Y5 + 32
            ElseIf 1 <= C(47) And C(47) < 1.5 Then
                If D(0) = 1 Then
                    .DrawString("* 滑動に対する安全率が不足していますが、底面の傾斜及び杭により十分安定", FONTAP, Brushes.Black, X5, Y5)
                    .DrawString("   していると思われます。", FONTAP, Brushes.Black, X5, Y5 + 20)
                    Y5 = Y5 + 52
                ElseIf D(0) = 3 Then
                    .DrawString("* 滑動に対する安全率が不足していますが、杭により十分安定しています。", FONTAP, Brushes.Black, X5, Y5)
                    Y5 = Y5 + 32
                End If
            End If

            ' Subtracting 144 here while the legend adds 144 back means the legend starts where
            ' the notes ended, or at the unchanged Y5 when no note was printed.
            Y5 = Y5 - 144
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
            ' Each symbol is drawn at X5 + 55 with stringFormat02, and its description starts at
            ' X5 + 58, so all legend rows share one column.
            .DrawString("Ｈu", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：基礎底面と地盤との間に働くせん断抵抗力（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)
            .DrawString("Ｃφ", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
            .DrawString("：基礎底面と地盤との間の付着力（" & BSE2 & " ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
            ' The width is measured on a slightly different string than the one drawn, and the
            ' superscript "2" is placed at that width so it sits inside the printed unit brackets.
            TX3 = .MeasureString("：基礎底面と地盤との間の付着力(" & BSE2 & "  ", FONTAP)
            LINE1 = TX3.Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 57 + LINE1, Y5 + 162)
            .DrawString("Ａe", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
            .DrawString("：有効載荷面積  Ａe＝（Ｂ－２･ｅ）・Ｌ （m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)
            TX3 = .MeasureString("：有効載荷面積  Ａe＝（Ｂ－２･ｅ）・Ｌ（m   ", FONTAP)
            LINE1 = TX3.Width
            ' The same measured-width method places the "2" of m² inside the Ae description.
            .DrawString("2", FONTMP, Brushes.Black, X5 + 58 + LINE1, Y5 + 182)
            .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + 55, Y5 + 204, stringFormat02)
            .DrawString("：基礎幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 204)
            .DrawString("ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 224, stringFormat02)
            .DrawString("：荷重の偏心距離（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 224)
            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 244, stringFormat02)
            .DrawString("：基礎の奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 244)
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 264, stringFormat02)
            .DrawString("：基礎底面に作用する鉛直荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 264)
            .DrawString("ｆ", FONTAP, Brushes.Black, X5 + 55, Y5 + 284, stringFormat02)
            .DrawString("：基礎底面と地盤との間の摩擦係数", FONTAP, Brushes.Black, X5 + 58, Y5 + 284)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + 55, Y5 + 304, stringFormat02)
            .DrawString("：基礎底面に作用する水平荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 304)
            .DrawString("Ｆs", FONTAP, Brushes.Black, X5 + 55, Y5 + 324, stringFormat02)
            .DrawString("：安全率", FONTAP, Brushes.Black, X5 + 58, Y5 + 324)
        End With
    End Sub

End Class
