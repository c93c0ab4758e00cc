' Two print-page handlers lay out the active earth pressure part of a printed calculation report.
' The first page states the Coulomb coefficient formula in symbols and then again with the input
' strings substituted. The second page shows the surcharge load pressure, its horizontal and
' vertical components and their points of action. Each handler first increments the shared page
' counter PNO and calls the shared page routines (area, grid, date/time, page number, footer),
' then draws its own text at absolute coordinates. Values arrive already formatted in PTEXT, PR
' and similar shared fields, and the only number formatted here is C(0). Widths from MeasureString
' are kept in shared fields such as LINE1–LINE8, J, J1, X5, Y5 and X6, which are overwritten block
' by block, so each group must be measured before it is drawn.
Imports System.Drawing.Printing   '10.19

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' PNO is incremented before PageNomber runs, so the number printed is this page's own. The
    ''' page routines run before the content, so the content is drawn over the grid.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)
        With e.Graphics
            ' Str puts a leading space before a non-negative number, so BPNON prints slightly
            ' indented at the bottom-left position (20, 1100).
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)   '5.07
            .DrawString("§3.　設計荷重", FONTAP, Brushes.Black, 116, 100)  '3.15
            .DrawString("　　1.　土圧の計算", FONTAP, Brushes.Black, 116, 132)    '3.15
            .DrawString("      　　土圧はクーロン式により求める。", FONTAP, Brushes.Black, 116, 164)    '3.15
            .DrawString("　　 (1)　主働土圧係数の計算", FONTAP, Brushes.Black, 116, 196) '3.15
            ' The label column is measured from the longest label, the δ row, so every symbol
            ' column at J1 clears all four labels. LINE2 measures one value with its unit plus 16
            ' px of padding, and J = J1 + LINE2 is the x where values are anchored with
            ' stringFormat02. For example, LINE1 = 300 and LINE2 = 80 give J1 = 416 and J = 496.
            Dim sizeF As SizeF = .MeasureString("      背面土と壁体丸太面との摩擦角 ", FONTAP)  '  3.15
            LINE1 = sizeF.Width
            sizeF = .MeasureString(PTEXT(1) + " 度" + BSE2, FONTAP)   '  3.15
            LINE2 = sizeF.Width + 16    '  3.15
            J = 116 + LINE1 + LINE2   '  3.15
            J1 = 116 + LINE1   '  3.15
            Y5 = 228          '  3.15
            ' The four parameter rows sit 20 px apart, starting at Y5 = 228.
            .DrawString("      背面土の内部摩擦角", FONTAP, Brushes.Black, 116, Y5)   '  3.15
            .DrawString("φ = ", FONTAP, Brushes.Black, J1, Y5)
            .DrawString(PTEXT(1) + " 度", FONTAP, Brushes.Black, J, Y5, stringFormat02)   '  3.15
            .DrawString("      背面盛土傾斜角", FONTAP, Brushes.Black, 116, Y5 + 20)   '  3.15
            .DrawString("β = ", FONTAP, Brushes.Black, J1, Y5 + 20)
            .DrawString(PTEXT(2) + " 度", FONTAP, Brushes.Black, J, Y5 + 20, stringFormat02)   '  3.15
            .DrawString("      壁体背面と鉛直面との角度", FONTAP, Brushes.Black, 116, Y5 + 40)   '  3.15
            .DrawString("α = ", FONTAP, Brushes.Black, J1, Y5 + 40)
            .DrawString(PR(300) + " 度", FONTAP, Brushes.Black, J, Y5 + 40, stringFormat02)   '  5.25
            .DrawString("      背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, 116, Y5 + 60)  '  3.15
            .DrawString("δ = ", FONTAP, Brushes.Black, J1, Y5 + 60)
            .DrawString(PTEXT(3) + " 度", FONTAP, Brushes.Black, J, Y5 + 60, stringFormat02)   '  3.15
            .DrawString("      土圧係数", FONTAP, Brushes.Black, 116, Y5 + 92)   '  3.15
            ' The symbolic formula block has its origin at (188, 352). LINE6 is the width of the
            ' "K ＝" prefix, so the fraction starts at X5 + LINE6, and LINE1 is the full
            ' denominator width that sets the main fraction bar.
            X5 = 188   '  3.15
            Y5 = 352   '  3.15
            sizeF = .MeasureString("cos α・cos(α＋δ)｛１＋　 cos(α＋δ)・cos(α－β) ｝ ", FONTAP)   '  3.15
            LINE1 = sizeF.Width
            sizeF = .MeasureString("cos ", FONTAP)   '  3.15
            LINE2 = sizeF.Width
            sizeF = .MeasureString("cos (φ－α)", FONTAP)   '  3.15
            LINE3 = sizeF.Width
            sizeF = .MeasureString("cos α・cos(α＋δ)｛１＋ 　", FONTAP)   '  3.15
            LINE4 = sizeF.Width
            sizeF = .MeasureString("cos α・cos(α＋δ)｛１＋　 sin(φ＋δ)・sin(φ－β)", FONTAP)   '  3.15
            LINE5 = sizeF.Width
            sizeF = .MeasureString("K  ＝ ", FONTAP)   '  3.15
            LINE6 = sizeF.Width
            sizeF = .MeasureString("sin(φ＋δ)・sin(φ－β)", FONTAP)   '  3.15
            LINE7 = sizeF.Width
            sizeF = .MeasureString("cos(α＋δ)・cos(α－β)", FONTAP)   '  3.15
            LINE8 = sizeF.Width
            ' The numerator is centred over the main bar at X5 + LINE6 + LINE1/2. The superscript
            ' 2 goes back half the numerator width (LINE3/2), then forward by the width of "cos "
            ' (LINE2), so it lands just after "cos".
            .DrawString("cos  (φ－α)", FONTAP, Brushes.Black, X5 + LINE6 + LINE1 / 2, Y5, stringFormat01)   '  3.15
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 / 2 - LINE3 / 2 + LINE2 - 6, Y5 - 4)   '  3.15
            ' The main fraction bar is drawn at Y5 + 16 and spans exactly LINE1, the width of the
            ' widest denominator line.
            .DrawLine(Pens.Black, X5 + LINE6, Y5 + 16, X5 + LINE6 + LINE1, Y5 + 16)
            .DrawString("K  ＝ ", FONTAP, Brushes.Black, X5, Y5 + 8)   '  3.15
            .DrawString("A", FONTMP, Brushes.Black, X5 + 12, Y5 + 12)
            ' The inner fraction begins where the denominator text reaches "｛１＋" (LINE4). Its
            ' numerator is centred on the half-width of the inner denominator (LINE8/2).
            .DrawString("sin(φ＋δ)・sin(φ－β)", FONTAP, Brushes.Black, X5 + LINE6 + LINE4 + LINE8 / 2, Y5 + 20, stringFormat01)   '  3.15
            .DrawString("cos α・cos(α＋δ)｛１＋ ", FONTAP, Brushes.Black, X5 + LINE6, Y5 + 28)   '  3.15
            .DrawString("｝", FONTAP, Brushes.Black, X5 + LINE6 + LINE5 + 0, Y5 + 28)   '  3.15
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE2 - 2, Y5 + 24)
            .DrawLine(Pens.Black, X5 + LINE6 + LINE4, Y5 + 36, X5 + LINE6 + LINE5 - 4, Y5 + 36)
            .DrawString("cos(α＋δ)・cos(α－β)", FONTAP, Brushes.Black, X5 + LINE6 + LINE4, Y5 + 36)   '  3.15
            ' This superscript 2 squares the braced term and is placed near the right end of the
            ' main bar.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 - 12, Y5 + 16)    '3.15
            ' The square-root sign is built from three segments. A short tick runs down to Y5 +
            ' 52, a long stroke rises to Y5 + 18, and an overline LINE8 + 10 long covers the inner
            ' fraction. It starts 12 px left of the inner fraction.
            X6 = X5 + LINE6 + LINE4 - 12
            .DrawLine(Pens.Black, X6, Y5 + 48, X6 + 4, Y5 + 52)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 52, X6 + 8, Y5 + 18)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 18, X6 + LINE8 + 10, Y5 + 18)
            .DrawString("          なお、φ±β＜0の場合にはsin(φ±β)＝0とする。", FONTAP, Brushes.Black, 116, Y5 + 68)    '  3.15
            ' The second block repeats the same geometry 100 px lower, with PTEXT strings in place
            ' of the trigonometric terms. All widths are measured again because they depend on
            ' those strings.
            X5 = 188   '  3.15
            Y5 = Y5 + 100  '  3.15
            X6 = 260   '  3.13
            ' This measurement string matches the drawn denominator text, so LINE1, LINE4 and
            ' LINE5 follow the actual values rather than the symbolic text.
            sizeF = .MeasureString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ 　" + PTEXT(6) + "・" + PTEXT(9) + "｝ ", FONTAP)   '  3.15.04
            LINE1 = sizeF.Width  '  3.15
            sizeF = .MeasureString("cos ", FONTAP)   '  3.15
            LINE2 = sizeF.Width
            sizeF = .MeasureString(PTEXT(4), FONTAP)   '  3.15
            LINE3 = sizeF.Width
            sizeF = .MeasureString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ 　", FONTAP)   '  3.15.04
            LINE4 = sizeF.Width  '  3.15
            sizeF = .MeasureString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ 　" + PTEXT(6) + "・" + PTEXT(9), FONTAP) '  3.15.04
            LINE5 = sizeF.Width '  3.15
            sizeF = .MeasureString("K  ＝ ", FONTAP)   '  3.15
            LINE6 = sizeF.Width
            sizeF = .MeasureString(PTEXT(7) + "・" + PTEXT(8), FONTAP)   '  3.15
            LINE7 = sizeF.Width
            sizeF = .MeasureString(PTEXT(6) + "・" + PTEXT(9), FONTAP)  '  3.15
            LINE8 = sizeF.Width
            .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5 + LINE6 + LINE1 / 2, Y5, stringFormat01)    '  1.14.04
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 / 2 - LINE3 / 2 + LINE2 - 6, Y5 - 4)    '2.28 4.23
            .DrawLine(Pens.Black, X5 + LINE6, Y5 + 16, X5 + LINE6 + LINE1, Y5 + 16)
            .DrawString("K  ＝ ", FONTAP, Brushes.Black, X5, Y5 + 8)   '  3.15
            .DrawString("A", FONTMP, Brushes.Black, X5 + 12, Y5 + 12)
            .DrawString(PTEXT(7) + "・" + PTEXT(8), FONTAP, Brushes.Black, X5 + LINE6 + LINE4 + LINE8 / 2, Y5 + 20, stringFormat01)   '  3.15
            .DrawString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ ", FONTAP, Brushes.Black, X5 + LINE6, Y5 + 28)   '  3.15   3.15.04
            .DrawString("｝", FONTAP, Brushes.Black, X5 + LINE6 + LINE5 - 8, Y5 + 28)   '  3.15
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE2 - 2, Y5 + 24)    '2.28 4.23
            .DrawLine(Pens.Black, X5 + LINE6 + LINE4, Y5 + 36, X5 + LINE6 + LINE5 - 12, Y5 + 36)
            .DrawString(PTEXT(6) + "・" + PTEXT(9), FONTAP, Brushes.Black, X5 + LINE6 + LINE4, Y5 + 36)   '  3.15.04
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 - 10, Y5 + 16)    '3.15
            X6 = X5 + LINE6 + LINE4 - 12
            .DrawLine(Pens.Black, X6, Y5 + 48, X6 + 4, Y5 + 52)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 52, X6 + 8, Y5 + 18)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 18, X6 + LINE8 + 10, Y5 + 18)
            ' The result PR(301) prints under the substituted formula. Here Y5 = 352 + 100 = 452,
            ' so it appears at y = 520.
            .DrawString("    ＝ " + PR(301), FONTAP, Brushes.Black, X5, Y5 + 68)   '  3.15
        End With
    End Sub
    ''' <summary>
    ''' The second handler follows the same page sequence as the first, and PNO is shared between
    ''' them, so page numbers continue across the two documents.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)
        With e.Graphics
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)   '5.07
            J = 528  '  3.15
            X5 = 188  '  3.15
            Y5 = 100  '  3.15
            X6 = 260  '  3.13
            .DrawString("　　 (2)　主働土圧力の計算(単位幅1ｍ当り)", FONTAP, Brushes.Black, 116, Y5)    '  3.15
            .DrawString("　　 　1)   地表面載荷荷重による土圧", FONTAP, Brushes.Black, 116, Y5 + 32)    '  3.15
            ' Position and size values are assigned just before DOATU and SDOATU, which get only
            ' the Graphics object. The text below then restarts at Y5 = 480, below the band those
            ' calls occupy.
            PLANX1 = 200
            PLANY1 = 220
            PLANSIZEX = 220
            PLANSIZEY = 220
            Call DOATU(e.Graphics)
            Call SDOATU(e.Graphics)
            Y5 = 480  '  3.15
            Dim sizeF As SizeF = .MeasureString("背面土と壁体丸太面との摩擦角   ", FONTAP)  '  3.15
            LINE1 = sizeF.Width  '  3.15
            sizeF = .MeasureString("ｑ ＝ ", FONTAP)  '  3.15
            LINE2 = sizeF.Width
            sizeF = .MeasureString(PTEXT(10), FONTAP)   '  3.15
            ' LINE3 is the wider of PTEXT(10) and PTEXT(3), plus 12 px, so the values in the q and
            ' δ rows anchor at one x. For example, widths of 40 and 30 give LINE3 = 52.
            If sizeF.Width > .MeasureString(PTEXT(3), FONTAP).Width Then
                LINE3 = .MeasureString(PTEXT(10), FONTAP).Width + 12
            Else
                LINE3 = .MeasureString(PTEXT(3), FONTAP).Width + 12
            End If
            LINE4 = .MeasureString(BSE2, FONTAP).Width
            .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, X5, Y5)  '  3.15
            .DrawString("ｑ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5, stringFormat02)  '  3.15
            .DrawString(PTEXT(10), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5, stringFormat02)   '  3.15
            .DrawString(BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5)  '  3.15
            ' LINE4, the width of BSE2, places the superscript 2 right after the unit text.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 - 2, Y5 - 2)  '  3.15
            .DrawString("背面土と壁体丸太面との摩擦角  ", FONTAP, Brushes.Black, X5, Y5 + 24)  '  3.15
            .DrawString("δ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)  '  3.15
            .DrawString(PTEXT(3), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)  '  3.15
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)  '  3.15
            ' Y5 moves down 24 px to 504, so the α row prints at 528. Every later row is offset
            ' from this new Y5.
            Y5 = Y5 + 24
            .DrawString("壁体背面と鉛直面との角度  ", FONTAP, Brushes.Black, X5, Y5 + 24)  '  3.15
            .DrawString("α ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)  '  3.15
            .DrawString(PR(300), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)  '  5.30
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)  '  3.15
            .DrawString("土圧力", FONTAP, Brushes.Black, 116, Y5 + 56)  '  4.03
            ' LINE1 is reused here as the gutter where "＝" expressions start. Each symbol is drawn
            ' at that same x with stringFormat02, and each expression is drawn from it.
            sizeF = .MeasureString("　Ｐγh", FONTAP)   '  3.15
            LINE1 = sizeF.Width
            .DrawString("Ｐq", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56, stringFormat02)  '  3.15
            .DrawString("＝ ｑ・ＫA・Ｈ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)  '  3.15
            .DrawString("＝ " + PTEXT(10) + " ×" + PR(301) + " ×" + PTEXT(0), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 20)  '  3.15
            .DrawString("＝ " + PR(306) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 40)  '  3.15 3.13
            .DrawString("水平分力", FONTAP, Brushes.Black, 116, Y5 + 56 + 72)  '  3.15
            .DrawString("Ｐqh", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 72, stringFormat02)  '  3.15
            .DrawString("＝ Ｐq・cos(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 72)  '  3.15
            ' DAT1 holds the magnitude of C(0) to three decimals, and the sign of C(0) chooses "－"
            ' or "＋". This keeps a negative value from printing as "＋ -…". For example, C(0) =
            ' -5.2 prints "cos( δ-value － 5.200 )".
            DAT1 = Format(Math.Abs(C(0)), "##0.000")
            If C(0) < 0 Then    '  3.15
                .DrawString("＝ " + PR(306) + " × cos( " + PTEXT(3) + " － " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 92)  '  3.15
            Else
                .DrawString("＝ " + PR(306) + " × cos( " + PTEXT(3) + " ＋ " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 92)  '  3.15
            End If
            .DrawString("＝ " + PR(309) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 112)  '  3.15 3.13
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 56 + 144)  '  3.15
            .DrawString("　Ｙp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 144, stringFormat02)  '  3.15
            ' The horizontal component's point of action is HDAT2, drawn with a metre unit on the
            ' row 144 px below the pressure block's start.
            .DrawString("＝ " + HDAT2 + " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 144)  '  3.15
            .DrawString("鉛直分力", FONTAP, Brushes.Black, 116, Y5 + 56 + 176)  '  3.15
            .DrawString("Ｐqv", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 176, stringFormat02)  '  3.15
            .DrawString("＝ Ｐq・sin(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 176)  '  3.15
            ' The vertical component row makes the same sign choice and reuses DAT1 as formatted
            ' above.
            If C(0) < 0 Then    '  3.15
                .DrawString("＝ " + PR(306) + " × sin( " + PTEXT(3) + " － " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 196)  '  3.15
            Else
                .DrawString("＝ " + PR(306) + " × sin( " + PTEXT(3) + " ＋ " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 196)  '  3.15
            End If
            .DrawString("＝ " + PR(312) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 216)  '  3.15 3.13
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 56 + 248)  '  3.15
            .DrawString("　Ｘp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 248, stringFormat02)  '  3.15
            ' The vertical component's point of action comes from PR(622) and closes the page at
            ' Y5 + 304, which is y = 808.
            .DrawString("＝ " + PR(622) + " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56 + 248)  '  3.15
        End With
    End Sub
End Class
