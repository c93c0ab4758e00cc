' Prints two pages of a pile design report with System.Drawing. Both pages are PrintPage handlers,
' one for PrintDocument20 and one for PrintDocument21. The first page covers the pile material: a
' heading, a pile figure drawn by MOKUPILE, and a table of pile properties. The second page covers
' the design load formula, the fourth-root formula for the characteristic value β, and the check
' on βL. Each handler bumps the shared page counter PNO, then draws the common frame through
' PrintArea, GridLine, DateTime, PageNomber and PageFootor before its own content. Text is placed
' from a moving cursor X5/Y5 plus widths measured into LINE1–LINE6. Exponents are drawn separately
' in FONTMP, a few units above the line.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Page 5 of the report. Values are printed from PR entries as they stand; only the two
    ''' diameters are formatted here from D and C products.
    ''' </summary>
    Private Sub PrintDocument20_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument20.PrintPage
        ' PNO is shared across handlers and incremented before PageNomber draws, so each page sees
        ' its own count.
        PNO = PNO + 1
        With ev.Graphics
            PrintArea(ev.Graphics)
            GridLine(ev.Graphics)
            DateTime(ev.Graphics)
            PageNomber(ev.Graphics)
            PageFootor(ev.Graphics)

            ' Str puts a leading space before a non-negative number, so the printed BPNON is
            ' offset by one character.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            'PILE
            X5 = 188
            Y5 = 132

            .DrawString("§5.　くい材の設計", FONTAP, Brushes.Black, PRINTSTART, 100)
            .DrawString("　　　　くいは杭頭固定、地上突出杭として設計する。", FONTAP, Brushes.Black, PRINTSTART, Y5)
            ' Plan origin and size are shared fields assigned just before MOKUPILE draws the pile
            ' figure, replacing whatever an earlier page left in them.
            PLANX1 = 200 : PLANY1 = 200
            PLANSIZEX = 250 : PLANSIZEY = 250
            MOKUPILE(ev.Graphics)

            Y5 = 550
            X1 = 188
            X5 = 188
            ' WOODNO is set before Wood is called, and WOODNAME is printed only after that call,
            ' so this order must be kept.
            WOODNO = D(180)
            Call Wood()
            .DrawString("    1.　くいの諸元", FONTAP, Brushes.Black, PRINTSTART, Y5 + 32)
            .DrawString("くいの材種", FONTAP, Brushes.Black, X5, Y5 + 64)
            ' Measures the longest label, "lateral subgrade reaction coefficient", so every value
            ' column starts at X5 + LINE1 and the colons line up.
            LINE1 = .MeasureString("横方向地盤反力係数", FONTAP).Width
            .DrawString("：" & WOODNAME, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

            .DrawString("杭の地上高", FONTAP, Brushes.Black, X5, Y5 + 96)
            .DrawString("：ｈ＝ " & PR(186) & " ｍ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)

            .DrawString("地中部くい長", FONTAP, Brushes.Black, X5, Y5 + 128)
            .DrawString("：Ｌ＝ " & PR(325) & " ｍ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)

            .DrawString("杭本体の弾性係数", FONTAP, Brushes.Black, X5, Y5 + 160)
            .DrawString("：Ｅ＝ " & PR(202) & BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 160)
            ' LINE2 is the width of the whole value string, so the exponent "2" lands just after
            ' the unit, pulled back 4 units and raised 2 (Y5+158 against 160, i.e. 708 against 710
            ' with Y5 = 550).
            LINE2 = .MeasureString("：Ｅ＝ " & PR(202) & BSE6, FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 158)

            .DrawString("横方向地盤反力係数", FONTAP, Brushes.Black, X5, Y5 + 192)
            .DrawString("：Ｋ＝ " & PR(203) & BSE13, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 192)
            LINE2 = .MeasureString("：Ｋ＝ " & PR(203) & BSE13, FONTAP).Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 190)

            .DrawString("使用くい末口径", FONTAP, Brushes.Black, X5, Y5 + 224)
            ' When D(1) equals 1 the diameter gets two decimals, otherwise one; a product of 0.3
            ' prints as "0.30" or "0.3".
            If D(1) = 1 Then
                DAT1 = Format(D(182) * C(112), "###,##0.00")
            Else
                DAT1 = Format(D(182) * C(112), "###,##0.0")
            End If
            .DrawString("：Ｄ＝ " & DAT1 & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 224)
            .DrawString("＊　設計杭径は腐食を考慮して上記の使用くい径の1/1.5とする。", FONTAP, Brushes.Black, X5, Y5 + 256)

            .DrawString("設計くい末口径", FONTAP, Brushes.Black, X5, Y5 + 288)
            If D(1) = 1 Then
                DAT1 = Format(C(80) * C(112), "###,##0.00")
            Else
                DAT1 = Format(C(80) * C(112), "###,##0.0")
            End If
            .DrawString("：Ｄ＝ " & DAT1 & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 288)

            .DrawString("断面積", FONTAP, Brushes.Black, X5, Y5 + 320)
            .DrawString("：Ａ＝ " & PR(400) & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 320)
            LINE2 = .MeasureString("：Ａ＝ " & PR(400) & BSE12, FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 318)

            .DrawString("断面２次モーメント", FONTAP, Brushes.Black, X5, Y5 + 352)
            .DrawString("：Ｉ ＝ " & PR(401) & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 352)
            LINE2 = .MeasureString("：Ｉ ＝ " & PR(401) & BSE12, FONTAP).Width
            .DrawString("4", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 350)

            .DrawString("断面係数", FONTAP, Brushes.Black, X5, Y5 + 384)
            .DrawString("：Ｚ＝ " & PR(402) & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 384)
            LINE2 = .MeasureString("：Ｚ＝ " & PR(402) & BSE12, FONTAP).Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 382)

        End With
    End Sub
    ''' <summary>
    ''' Page 6 of the report. Y5 moves down by section: 100 for the load, 324 for the characteristic
    ''' value, 356 after the extra 32, and 596 for the βL check.
    ''' </summary>
    Private Sub PrintDocument21_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument21.PrintPage
        PNO = PNO + 1
        With ev.Graphics
            PrintArea(ev.Graphics)
            GridLine(ev.Graphics)
            DateTime(ev.Graphics)
            PageNomber(ev.Graphics)
            PageFootor(ev.Graphics)

            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            Y5 = 100 : X5 = 188
            .DrawString("    2.　設計荷重", FONTAP, Brushes.Black, PRINTSTART, Y5)
            ' LINE2 measures the formula only up to "Ｈ", and LINE3 measures the substituted text
            ' only up to PR(186), so each superscript 2 falls right after H or its value; the
            ' three spaces in the drawn line leave room for it.
            LINE1 = .MeasureString("Ｐ ", FONTAP).Width
            LINE2 = .MeasureString("＝ １／２・γ1・Ｈ", FONTAP).Width
            LINE3 = .MeasureString("＝ 1/2 × " & PR(195) & " × " & PR(186), FONTAP).Width
            .DrawString("Ｐ ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ １／２・γ1・Ｈ  ・Ｋs・λ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 30)
            .DrawString("＝ 1/2 × " & PR(195) & " × " & PR(186) & "   × " & PR(201) & " × " & PR(189), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 54)
            .DrawString("＝ " & PR(360) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 112)
            ' Legend symbols share the anchor X5+55 through stringFormat02, and their descriptions
            ' start 3 units later at X5+58.
            .DrawString("Ｐ", FONTAP, Brushes.Black, X5 + 55, Y5 + 112, stringFormat02)
            .DrawString("：くい１本に載荷される荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 112)
            .DrawString("γ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
            .DrawString("：中詰土の単位体積重量（" & BSE2 & " ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
            LINE4 = .MeasureString("：中詰土の単位体積重量(" & BSE2, FONTAP).Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 56 + LINE4, Y5 + 130)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
            .DrawString("：擁壁の高さ（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
            .DrawString("Ｋs", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
            .DrawString("：静止土圧係数", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)
            .DrawString("λ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
            .DrawString("：くいの間隔（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)

            Y5 = Y5 + 224
            .DrawString("    3.　くいの特性値", FONTAP, Brushes.Black, PRINTSTART, Y5)
            ' LINE2 ends where the radical starts and LINE4 where the symbolic fraction ends; "ＫＤ"
            ' and "４ＥＩ" are placed at X5 + LINE4 − LINE3/2 above and below the bar at Y5+48.
            LINE1 = .MeasureString("β ", FONTAP).Width
            LINE2 = .MeasureString("β ＝1", FONTAP).Width
            LINE3 = .MeasureString("1４ＥＩ1", FONTAP).Width
            LINE4 = .MeasureString("β ＝1  ４ＥＩ 1", FONTAP).Width
            .DrawString("ＫＤ", FONTAP, Brushes.Black, X5 + LINE4 - LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawString("4", FONTMP, Brushes.Black, X5 + LINE2 - 8, Y5 + 28)
            .DrawLine(Pens.Black, X5 + LINE2 + 4, Y5 + 48, X5 + LINE4, Y5 + 48)
            .DrawString("β ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("４ＥＩ", FONTAP, Brushes.Black, X5 + LINE4 - LINE3 / 2, Y5 + 48, stringFormat01)
            ' The radical is drawn by hand from X6 = X5 + LINE2 − 4: a short tick down to Y5+64, a
            ' rise to Y5+32, then an overline LINE3 wide. The root index "4" sits just left of it
            ' at Y5+28.
            X6 = X5 + LINE2 - 4
            .DrawLine(Pens.Black, X6, Y5 + 61, X6 + 4, Y5 + 64)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 64, X6 + 8, Y5 + 32)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 32, X6 + LINE3 + 8, Y5 + 32)

            ' When D(1) equals 1 the numerator shows D(200) × 1000 with no decimals, e.g. 0.025
            ' becomes "25"; otherwise PR(203) is used as it stands.
            If D(1) = 1 Then
                PTEXT(80) = Format(D(200) * 1000, "###,##0") & " × " & PR(380)
            Else
                PTEXT(80) = PR(203) & " × " & PR(380)
            End If

            PTEXT(81) = "  4 × " & PR(210) & " × " & PR(404)

            ' LINE5 is the width of the wider of numerator and denominator plus a space on each
            ' side, so the fraction bar and the radical overline cover both lines.
            If .MeasureString(PTEXT(81), FONTAP).Width > .MeasureString(PTEXT(80), FONTAP).Width Then
                LINE5 = .MeasureString(" " & PTEXT(81) & " ", FONTAP).Width
            Else
                LINE5 = .MeasureString(" " & PTEXT(80) & " ", FONTAP).Width
            End If
            ' Numerator and denominator are drawn with stringFormat01 at the midpoint X5 + LINE2 +
            ' LINE5/2, with the bar at Y5+96 between them.
            .DrawString(PTEXT(80), FONTAP, Brushes.Black, X5 + 1 * LINE2 + LINE5 / 2, Y5 + 80, stringFormat01)
            .DrawString("4", FONTMP, Brushes.Black, X5 + LINE2 - 8, Y5 + 76)
            .DrawLine(Pens.Black, X5 + LINE2 + 4, Y5 + 96, X5 + LINE2 + LINE5, Y5 + 96)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 88)
            .DrawString(PTEXT(81), FONTAP, Brushes.Black, X5 + 1 * LINE2 + LINE5 / 2, Y5 + 96, stringFormat01)
            X6 = X5 + LINE2 - 4
            .DrawLine(Pens.Black, X6, Y5 + 109, X6 + 4, Y5 + 112)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 112, X6 + 8, Y5 + 80)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 80, X6 + LINE5 + 8, Y5 + 80)

            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 88)
            ' LINE6 is the width of the β value with its unit, so the "-1" exponent follows "ｍ" on
            ' the result line.
            LINE6 = .MeasureString(PR(361) & " ｍ", FONTAP).Width
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            .DrawString(PR(361) & " ｍ　", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 128)
            .DrawString("-1", FONTMP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 124)

            ' The extra 32 keeps the legend below the substituted radical and the result line at
            ' Y5+128.
            Y5 = Y5 + 32
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 128)
            .DrawString("β", FONTAP, Brushes.Black, X5 + 55, Y5 + 128, stringFormat02)
            .DrawString("：くいの特性値（ｍ　 ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 128)
            ' Each legend exponent is placed by measuring the description only up to the unit it
            ' belongs to, and is then drawn in FONTMP.
            LINE1 = .MeasureString("：くいの特性値（ｍ", FONTAP).Width
            .DrawString("-1", FONTMP, Brushes.Black, X5 + 58 + LINE1, Y5 + 124)
            .DrawString("Ｋ", FONTAP, Brushes.Black, X5 + 55, Y5 + 148, stringFormat02)
            .DrawString("：横方向地盤反力係数（" & BSE2 & "  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 148)
            LINE1 = .MeasureString("：横方向地盤反力係数（" & BSE2 & "", FONTAP).Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 58 + LINE1 - 4, Y5 + 146)
            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 168, stringFormat02)
            .DrawString("：くい径（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 168)
            .DrawString("Ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 188, stringFormat02)
            .DrawString("：杭本体の弾性係数（" & BSE2 & "  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 188)
            LINE1 = .MeasureString("：杭本体の弾性係数（" & BSE2 & "", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 58 + LINE1, Y5 + 186)
            .DrawString("Ｉ", FONTAP, Brushes.Black, X5 + 55, Y5 + 208, stringFormat02)
            .DrawString("：杭本体の断面２次モーメント（ｍ　）", FONTAP, Brushes.Black, X5 + 58, Y5 + 208)
            LINE1 = .MeasureString("：杭本体の断面２次モーメント（ｍ", FONTAP).Width
            .DrawString("4", FONTMP, Brushes.Black, X5 + 58 + LINE1, Y5 + 206)

            Y5 = Y5 + 240
            .DrawString("    4.　 くい計算方法の判定 ", FONTAP, Brushes.Black, PRINTSTART, Y5)
            LINE1 = .MeasureString("βＬ ", FONTAP).Width
            .DrawString("βＬ ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ " & PR(361) & " × " & PR(325), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString("＝ " & PR(371), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            ' C(70) only selects which conclusion is printed: 1 gives the semi-infinite pile
            ' sentence (βL ≥ 3), anything else the finite-length one. Nothing here compares
            ' PR(371) with 3.
            If C(70) = 1 Then
                .DrawString("    　∴ βＬ≧３なので半無限長くいとして設計する。", FONTAP, Brushes.Black, PRINTSTART, Y5 + 84)
            Else
                .DrawString("    　∴ βＬ＜３なので有限長くいとして設計する。", FONTAP, Brushes.Black, PRINTSTART, Y5 + 84)

            End If
            ' The legend repeats only β and L, the two symbols used in the βL product above.
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 116)
            .DrawString("β", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
            .DrawString("：くいの特性値（ｍ　 ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)
            LINE1 = .MeasureString("：くいの特性値（ｍ", FONTAP).Width
            .DrawString("-1", FONTMP, Brushes.Black, X5 + 58 + LINE1, Y5 + 114)
            .DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
            .DrawString("：地中部くい長（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)

        End With
    End Sub
End Class
