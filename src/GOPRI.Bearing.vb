' Prints one report page for the bearing check under a footing base, headed as the stability
' calculation against support. The PrintPage handler first draws the shared page furniture and a
' diagram. It then lays out the eccentricity formula, its substituted values and the B/6
' comparison. Next come either the trapezoidal qmax/qmin formulas or the triangular qmax and X
' formulas, and finally a symbol legend. All numbers arrive as preformatted strings in PR and
' PTEXT or as values in C and Q, and the flag C(51) = 1 selects the trapezoidal path at every
' point it is tested. Each fraction is built from MeasureString widths: numerator and denominator
' sit around a bar drawn with DrawLine, relative to the running origin X5, Y5.
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument10_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument10.PrintPage

        ' Counts this page in the shared PNO counter before any of the page furniture below is
        ' drawn.
        PNO = PNO + 1

        'ａキ罫線―印刷
        Call PrintArea(e.Graphics)
        ' The page frame and grid are drawn first so every later string is painted on top of them.
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)
        ' Str puts a leading space before a non-negative number, so BPNON prints with that space
        ' at the fixed spot x 20, y 1100.
        With e.Graphics : .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            ' The same C(51) flag later picks the trapezoidal or triangular formulas, so the
            ' diagram chosen here (DAIKEI or SANKAKU) always matches the text.
            If C(51) = 1 Then Call DAIKEI(e.Graphics) Else Call SANKAKU(e.Graphics)

            '安定計算
            Y5 = 160
            ' The V, H and M block uses its own origin, with values in a column at x 450 and rows
            ' starting at y 160.
            X5 = 450
            .DrawString("    (3)　支持に対する安定計算（地盤反力度の計算）", FONTAP, Brushes.Black, 116, 100)

            'V,H,M 印刷
            LINE1 = .MeasureString("ＨB ", FONTAP).Width
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ " & PR(344) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5, Y5 + 56)
            .DrawString("＝ " & PR(345) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5, Y5 + 80)
            .DrawString("＝ " & PR(343) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)

            ' Every y in the formula section below is an offset from this Y5 = 364.
            X5 = 188 : Y5 = 364   'ｘとｙ初期化

            'ｅ
            LINE1 = .MeasureString("ｅ ＝ ", FONTAP).Width
            LINE2 = .MeasureString(" Ｂ ", FONTAP).Width
            LINE3 = .MeasureString("ｅ ＝ Ｂ  －  ", FONTAP).Width
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(" Ｍ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
            .DrawLine(Pens.Black, X5 + LINE3, Y5 + 48, X5 + LINE3 + LINE2, Y5 + 48)
            .DrawString("ｅ ＝      －", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString(" ２ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 48)
            .DrawString(" Ｖ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 48, stringFormat01)

            '偏芯距離決定　※計算書
            PTEXT(52) = " " & PR(349)
            PTEXT(53) = " " & PR(343)
            PTEXT(54) = " " & PR(344)
            If C(51) = 1 Then PTEXT(55) = "＝ " & PR(350) & " m ≦ ±  " Else PTEXT(55) = "＝ " & PR(350) & " m ＞ ±  "
            LINE2 = .MeasureString("ｅ ", FONTAP).Width
            LINE3 = .MeasureString(PTEXT(52), FONTAP).Width
            ' The M/V bar must span the wider of numerator and denominator, so LINE4 takes the
            ' larger of the two measured widths.
            If .MeasureString(PTEXT(53), FONTAP).Width < .MeasureString(PTEXT(54), FONTAP).Width Then
                LINE4 = .MeasureString(PTEXT(54), FONTAP).Width
            Else
                LINE4 = .MeasureString(PTEXT(53), FONTAP).Width
            End If

            LINE5 = .MeasureString(PTEXT(52) & " －  ", FONTAP).Width
            LINE6 = .MeasureString(PTEXT(55), FONTAP).Width
            ' The +16 and +18 offsets move the second fraction clear of the drawn " －  " text. The
            ' first bar runs 4 units past the width of B.
            .DrawString(PTEXT(52), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 68, stringFormat01)
            .DrawString(PTEXT(53), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 68, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 84, X5 + LINE1 + LINE3 + 4, Y5 + 84)
            .DrawLine(Pens.Black, X5 + LINE1 + LINE5 + 18, Y5 + 84, X5 + LINE1 + LINE5 + LINE4 + 16, Y5 + 84)
            .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 76)
            .DrawString(" －  ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + 8, Y5 + 76)
            .DrawString("2", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 84, stringFormat01)
            .DrawString(PTEXT(54), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 84, stringFormat01)


            ' Third row: "＝ e ≦/＞ ± B/6 ＝ ± value". The numeric B/6 fraction reuses LINE3 and
            ' LINE5 from the row above. Its bar runs from LINE5 − LINE3 + 8 to LINE5 + 10 past the
            ' " ＝ ± " text, which is the width of PR(349) plus 2.
            .DrawString(PTEXT(55), FONTAP, Brushes.Black, X5 + LINE2, Y5 + 112)
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 104)
            LINE7 = .MeasureString(" Ｂ", FONTAP).Width
            LINE8 = .MeasureString(" ± ", FONTAP).Width
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6, Y5 + 120, X5 + LINE2 + LINE6 + LINE7, Y5 + 120)
            .DrawString(" ＝ ± ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7, Y5 + 112)
            .DrawString(" ６ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 120)
            .DrawString(PTEXT(52), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 104, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 + 8, Y5 + 120, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 10, Y5 + 120)
            .DrawString("6", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 120, stringFormat01)
            ' Both branches format the same C(49)/6, and only the conclusion sentence differs. For
            ' example, C(49) = 3 gives " ＝ ±  0.500 m ", with three decimals and thousands
            ' grouping.
            If C(51) = 1 Then
                PTEXT(56) = Format((C(49) / 6), " ＝ ±  ###,##0.000 m ")
                PTEXT(57) = "ｅ＜ ± Ｂ/６なので、台形分布となる。"
            Else
                PTEXT(56) = Format((C(49) / 6), " ＝ ±  ###,##0.000 m ")
                PTEXT(57) = "ｅ≧ ± Ｂ/６なので、三角形分布となる。"
            End If
            .DrawString(PTEXT(56), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 8, Y5 + 112)
            .DrawString(PTEXT(57), FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 140)
            ' Y5 becomes 364 + 140 = 504, so the next block starts below the conclusion line.
            Y5 = Y5 + 140


            ' Trapezoidal case: qmax,qmin = V/(D·B) × (1 ± 6·e/B), drawn as two fractions inside
            ' brackets.
            If C(51) = 1 Then     'Ｑmax,Ｑmin

                '長方形
                LINE1 = .MeasureString("ｑmax,ｑmin ＝ ", FONTAP).Width
                LINE2 = .MeasureString(" Ｄ・Ｂ ", FONTAP).Width
                LINE3 = .MeasureString("（ 1 ±  ", FONTAP).Width
                .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 32, stringFormat01)
                .DrawString("６・ｅ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE2 / 2, Y5 + 32, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 48, X5 + LINE1 + LINE2 + LINE3 + LINE2, Y5 + 48)
                .DrawString("ｑmax,ｑmin ＝ ", FONTAP, Brushes.Black, X5, Y5 + 40)
                .DrawString("（ 1 ±", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 40)
                .DrawString("　）", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE2, Y5 + 40)
                .DrawString("Ｄ・Ｂ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 48, stringFormat01)
                .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE2 / 2, Y5 + 48, stringFormat01)

                '非常時の計算
                PTEXT(58) = " 1.000 × " & PR(349)
                PTEXT(59) = " 6 × " & PR(350)
                ' The verdict compares C(52) with Q, and a value equal to Q counts as OK.
                ' PTEXT(16) is the Qa figure printed in the text.
                If C(52) <= Q Then PTEXT(60) = "   ≦ Ｑa＝" & PTEXT(16) & BSE2 & "　 ----- OK " Else PTEXT(60) = "   ＞ Ｑa＝" & PTEXT(16) & BSE2 & " 　----- NG "

                LINE1 = .MeasureString("ｑmax,ｑmin ＝ ", FONTAP).Width
                LINE2 = .MeasureString(PTEXT(58), FONTAP).Width
                LINE3 = .MeasureString("（ 1 ±  ", FONTAP).Width
                LINE4 = .MeasureString(PTEXT(59), FONTAP).Width
                LINE5 = .MeasureString(" ）＝ ", FONTAP).Width
                ' LINE6 is the wider of the two results, each with two leading spaces. Both
                ' results are then drawn at the same x with stringFormat02 so they share one
                ' anchor.
                If .MeasureString(" " & PR(352) & BSE2, FONTAP).Width > .MeasureString(" " & PR(353) & BSE2, FONTAP).Width Then
                    LINE6 = .MeasureString("  " & PR(352) & BSE2, FONTAP).Width
                Else
                    LINE6 = .MeasureString("  " & PR(353) & BSE2, FONTAP).Width
                End If
                LINE7 = .MeasureString("   ≦ Ｑa＝" & PTEXT(16) & BSE2, FONTAP).Width
                LINE8 = .MeasureString("ｑmax,ｑmin ", FONTAP).Width
                ' Pulling Y5 up by 12 puts the qmax row at 572, the bars and qmin row at 588, and
                ' the verdict at 608.
                Y5 = Y5 - 12

                .DrawString(PR(344), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 80, stringFormat01)
                .DrawString(PTEXT(59), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 80, stringFormat01)
                .DrawString(" " & PR(352) & BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6, Y5 + 80, stringFormat02)
                ' A small "2" in FONTMP, 4 units left of the anchor and 2 units higher, acts as an
                ' exponent on the unit text BSE2.
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 - 4, Y5 + 78)

                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 96, X5 + LINE1 + LINE2, Y5 + 96)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 96, X5 + LINE1 + LINE2 + LINE3 + LINE4, Y5 + 96)

                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE8, Y5 + 88)
                .DrawString("（ 1 ± ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 88)
                .DrawString(" ）＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4, Y5 + 88)

                .DrawString(PTEXT(58), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 96, stringFormat01)
                .DrawString(PR(349), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 96, stringFormat01)
                .DrawString(" " & PR(353) & BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6, Y5 + 96, stringFormat02)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 - 4, Y5 + 94)
                ' The verdict starts at the midpoint of the 6·e/B fraction. Its exponent is placed
                ' by LINE7, the verdict width measured without the OK/NG tail.
                .DrawString(PTEXT(60), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 116)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2 + LINE7 - 4, Y5 + 114)
                ' Y5 ends at 504 − 12 + 68 = 560.
                Y5 = Y5 + 68

            Else  '非常時の計算

                'Qmax
                LINE1 = .MeasureString("ｑmax ＝ ", FONTAP).Width
                LINE2 = .MeasureString("ｑmax ", FONTAP).Width
                LINE3 = .MeasureString(" Ｄ・Ｘ ", FONTAP).Width
                .DrawString("２Ｖ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 32, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE3, Y5 + 48)
                .DrawString("ｑmax ＝ ", FONTAP, Brushes.Black, X5, Y5 + 40)
                .DrawString("Ｄ・Ｘ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 48, stringFormat01)

                'ｑmaxの計算
                PTEXT(58) = " 2 × " & PR(344) & " "
                PTEXT(59) = " 1.000 × " & PR(353) & " "
                PTEXT(61) = "＝ " & PR(352) & BSE2 & " "
                If C(52) <= Q Then PTEXT(60) = "   ≦ Ｑa＝" & PTEXT(16) & BSE2 & "　 ----- OK " Else PTEXT(60) = "   ＞ Ｑa＝" & PTEXT(16) & BSE2 & " 　----- NG "

                ' LINE3 is the wider of numerator and denominator, so the bar covers both.
                If .MeasureString(PTEXT(58), FONTAP).Width > .MeasureString(PTEXT(59), FONTAP).Width Then
                    LINE3 = .MeasureString(PTEXT(58), FONTAP).Width
                Else
                    LINE3 = .MeasureString(PTEXT(59), FONTAP).Width
                End If
                LINE4 = .MeasureString(PTEXT(61), FONTAP).Width
                LINE7 = .MeasureString("   ≦ Ｑa＝" & PTEXT(16) & BSE2, FONTAP).Width
                ' Y5 goes 504 − 12 = 492 for this block, then 492 + 116 = 608 for the X formula.
                Y5 = Y5 - 12
                .DrawString(PTEXT(58), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 80, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 96, X5 + LINE1 + LINE3, Y5 + 96)
                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 88)
                .DrawString(PTEXT(59), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 96, stringFormat01)
                .DrawString(PTEXT(61), FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 88)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 86)
                .DrawString(PTEXT(60), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 116)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE7 - 4, Y5 + 114)
                Y5 = Y5 + 116

                'Ｘの計算
                LINE1 = .MeasureString(" Ｘ ＝ ３ ×（ ", FONTAP).Width
                LINE2 = .MeasureString(" Ｂ ", FONTAP).Width
                .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 32, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
                .DrawString(" Ｘ ＝ ３ ×（      － ｅ ）", FONTAP, Brushes.Black, X5, Y5 + 40)
                .DrawString(" ２ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 48, stringFormat01)

                '偏芯距離決定
                PTEXT(52) = " " & PR(349) & " "
                PTEXT(53) = " " & PR(350) & " "
                LINE1 = .MeasureString(" Ｘ ", FONTAP).Width
                LINE2 = .MeasureString(" Ｘ ＝ ", FONTAP).Width
                LINE3 = .MeasureString(" ３ ×（  ", FONTAP).Width
                LINE4 = .MeasureString(PTEXT(52), FONTAP).Width
                LINE5 = .MeasureString(" － ", FONTAP).Width
                LINE6 = .MeasureString(PTEXT(53), FONTAP).Width
                .DrawString(PTEXT(52), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 68, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE2 + LINE3, Y5 + 84, X5 + LINE2 + LINE3 + LINE4, Y5 + 84)
                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
                .DrawString(" 3 ×（ ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 76)
                .DrawString("  －  ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 76, stringFormat01)
                .DrawString(PTEXT(53), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 / 2, Y5 + 76, stringFormat01)
                .DrawString("2", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 84, stringFormat01)
                .DrawString("  ）＝ " & PR(353) & " ｍ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6, Y5 + 76)
                ' Y5 becomes 644, so this path's legend starts at 724, against 640 on the
                ' trapezoidal path.
                Y5 = Y5 + 36
            End If


            ' Legend rows are 20 units apart. Symbols are anchored at X5 + 55 with stringFormat02,
            ' and descriptions start at X5 + 58.
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 24, Y5 + 80)
            .DrawString("qmax", FONTAP, Brushes.Black, X5 + 55, Y5 + 80, stringFormat02)
            .DrawString("：基礎底面における最大地盤反力度（" & BSE2 & "  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 80)
            ' LINE1 is measured from the qmax description and reused for the qmin exponent,
            ' because both descriptions have the same characters count.
            LINE1 = .MeasureString("：基礎底面における最大地盤反力度（" & BSE2 & "", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 78)
            ' The second legend row follows the branch taken above, listing qmin for the trapezoid
            ' or X for the triangle.
            If C(51) = 1 Then
                .DrawString("qmin", FONTAP, Brushes.Black, X5 + 55, Y5 + 100, stringFormat02)
                .DrawString("：基礎底面における最小地盤反力度（" & BSE2 & "  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 100)
                .DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 98)
            Else
                .DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 100, stringFormat02)
                .DrawString("：底面反力の作用幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 100)
            End If
            .DrawString("ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 120, stringFormat02)
            .DrawString("：荷重の偏心距離（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 120)
            .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + 55, Y5 + 140, stringFormat02)
            .DrawString("：基礎幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 140)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + 55, Y5 + 160, stringFormat02)
            .DrawString("：基礎前面を中心とするモーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 160)
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
            .DrawString("：基礎底面に作用する鉛直荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)
            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
            .DrawString("：基礎の奥行き（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)
            .DrawString("Ｑa", FONTAP, Brushes.Black, X5 + 55, Y5 + 220, stringFormat02)
            .DrawString("：許容地耐力（" & BSE2 & "   ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 220)
            ' The Qa exponent is placed from the measured width of its description plus the
            ' 58-unit indent.
            LINE2 = .MeasureString("：許容地耐力（" & BSE2 & " ", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 58 + LINE2, Y5 + 218)

        End With
    End Sub
End Class
