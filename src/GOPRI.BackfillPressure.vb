' Prints one page of the backfill earth pressure calculation, in two sections: earth pressure from
' the backfill soil's unit weight, and earth pressure from its cohesion. Each section lists the
' input parameters and then the pressure formula, its values filled in, and its result, followed
' by the horizontal and vertical components and where each acts. The values arrive as ready-made
' text in PTEXT, PR, HDAT1, HDAT2 and BSE2, and the handler does no arithmetic apart from taking
' the absolute value of C(0). Nearly all placement runs off X5 and Y5 plus fixed offsets and
' measured text widths, so moving one row means changing the offsets below it as well.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form

    '*************************************************************************************************
    Private Sub PrintDocument4_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage

        '*****************************************************************************************************

        PNO = PNO + 1

        ' PNO is incremented before these frame routines run, so during this call it holds this
        ' page's count.
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)

        ' VB.Str puts a leading space in front of a non-negative number.
        e.Graphics.DrawString(VB.Str(BPNON), FONTAP, System.Drawing.Brushes.Black, 20, 1100)

        J = 528
        ' X5 is the left edge of the parameter labels and Y5 is the running vertical position; the
        ' section headings use a fixed x of 116.
        X5 = 188
        Y5 = 100
        X6 = 260
        e.Graphics.DrawString("　　 　2)   背面土砂による土圧", FONTAP, System.Drawing.Brushes.Black, 116, Y5)

        ' The diagram's origin (200,100) and its 220 by 220 size go into shared fields right
        ' before DOATU and GDOATU, whose calls carry only the Graphics object.
        PLANX1 = 200
        PLANY1 = 100
        PLANSIZEX = 220
        PLANSIZEY = 220
        Call DOATU(e.Graphics) '土圧　

        Call GDOATU(e.Graphics)

        Y5 = 330
        ' LINE1 is the widest label measured with trailing spaces, and LINE2 is the width of the
        ' symbol column, so every symbol ends at X5+LINE1+LINE2.
        Dim siz As SizeF = e.Graphics.MeasureString("背面土と壁体丸太面との摩擦角   ", FONTAP) : LINE1 = siz.Width
        siz = e.Graphics.MeasureString("ｑ ＝ ", FONTAP) : LINE2 = siz.Width
        ' LINE3 is the wider of PTEXT(10) and PTEXT(3) plus 12 px of padding; for example, widths
        ' of 40 and 30 give LINE3 = 52.
        If e.Graphics.MeasureString(PTEXT(10), FONTAP).Width > e.Graphics.MeasureString(PTEXT(3), FONTAP).Width Then
            siz = e.Graphics.MeasureString(PTEXT(10), FONTAP) : LINE3 = (siz.Width + 12)
        Else
            siz = e.Graphics.MeasureString(PTEXT(3), FONTAP) : LINE3 = (siz.Width + 12)
        End If
        ' LINE4 is the width of the unit text, so the superscript that follows can be set at its
        ' end.
        siz = e.Graphics.MeasureString(BSE2, FONTAP) : LINE4 = siz.Width
        e.Graphics.DrawString("背面土の単位体積重量", FONTAP, System.Drawing.Brushes.Black, X5, Y5)
        ' Each value (with stringFormat02) and its unit (without it) are drawn at the same x, so
        ' every row lines up on one column.
        e.Graphics.DrawString("γ ＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5, stringFormat02)
        e.Graphics.DrawString(PTEXT(12), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5, stringFormat02)
        e.Graphics.DrawString(BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5)
        ' A superscript 3 in FONTMP, 4 px back from the end of BSE2 and 2 px higher, marks the
        ' unit as cubed.
        e.Graphics.DrawString("3", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 - 4, Y5 - 2)

        e.Graphics.DrawString("背面土と壁体丸太面との摩擦角  ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 24)
        e.Graphics.DrawString("δ ＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(PTEXT(3), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(" 度", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)

        ' Rows step by 24 px: Y5 = 330 gives rows at 330, 354 and 378, and the formula block then
        ' starts at Y5+56 = 410.
        Y5 = Y5 + 24
        e.Graphics.DrawString("壁体背面と鉛直面との角度  ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 24)
        e.Graphics.DrawString("α ＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(PR(300), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(" 度", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)

        e.Graphics.DrawString("土圧力", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56)
        ' LINE1 is reused here as the width of the formula-symbol column; this overwrites the
        ' label widths measured above.
        siz = e.Graphics.MeasureString("　Ｐγh", FONTAP) : LINE1 = siz.Width
        siz = e.Graphics.MeasureString("＝ １／２・γ・ＫA・Ｈ ", FONTAP) : LINE2 = siz.Width
        ' LINE2 and LINE3 measure the symbolic and substituted formulas so that the squared-H
        ' superscript can be placed right after each one.
        siz = e.Graphics.MeasureString("＝ 1/2 ×" & PTEXT(12) & " ×" & PR(301) & " ×" & PTEXT(0), FONTAP) : LINE3 = siz.Width
        e.Graphics.DrawString("Ｐγ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56, stringFormat02)
        e.Graphics.DrawString("＝ １／２・γ・ＫA・Ｈ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56)
        e.Graphics.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5 + 56 - 3)

        e.Graphics.DrawString("＝ 1/2 ×" & PTEXT(12) & " ×" & PR(301) & " ×" & PTEXT(0), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 20)
        ' The superscript sits 3 px above its line (offset 17 against the line's 20).
        e.Graphics.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3, Y5 + 56 + 17)

        e.Graphics.DrawString("＝ " & PR(305) & BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40)

        e.Graphics.DrawString("水平分力", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32)
        e.Graphics.DrawString("Ｐγh", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32, stringFormat02)
        e.Graphics.DrawString("＝ Ｐγ・cos(δ＋α)", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32)
        ' Only the magnitude of C(0) is printed, and the sign shows up as the operator, so C(0) =
        ' -5.5 gives "cos( δ － 5.500 )" rather than "+ -5.500".
        DAT1 = VB.Format(System.Math.Abs(C(0)), "##0.000")
        If C(0) < 0 Then
            e.Graphics.DrawString("＝ " & PR(305) & " × cos( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 20)
        Else
            e.Graphics.DrawString("＝ " & PR(305) & " × cos( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 20)
        End If
        ' Continuation lines sit 20 px apart, and there is a 32 px gap between one block and the
        ' next.
        e.Graphics.DrawString("＝ " & PR(308) & BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40)

        e.Graphics.DrawString("　作用位置", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 32)
        e.Graphics.DrawString("　Ｙp", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 32, stringFormat02)
        e.Graphics.DrawString("＝ " & HDAT1 & " m", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 32)

        e.Graphics.DrawString("鉛直分力", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 64)
        e.Graphics.DrawString("Ｐγv", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64, stringFormat02)
        e.Graphics.DrawString("＝ Ｐγ・sin(δ＋α)", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64)
        ' Uses the same sign choice as the cosine line, with the DAT1 computed above.
        If C(0) < 0 Then
            e.Graphics.DrawString("＝ " & PR(305) & " × sin( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 20)
        Else
            e.Graphics.DrawString("＝ " & PR(305) & " × sin( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 20)
        End If
        e.Graphics.DrawString("＝ " & PR(311) & BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 40)

        e.Graphics.DrawString("　作用位置", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32)
        e.Graphics.DrawString("　Ｘp", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32, stringFormat02)
        e.Graphics.DrawString("＝ " & PR(620) & " m", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32)

        ' Y5 is 354 here, so this heading lands at 354+336 = 690.
        e.Graphics.DrawString("　　 　3)   背面土砂粘着力による土圧", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32 + 32)

        '*****************************************************************************************************
        Y5 = Y5 + 368
        ' Adding 368 puts the cohesion parameter rows at 722, 32 px below the heading. The column
        ' widths are measured again because LINE1 to LINE3 were overwritten by the formula layout.
        siz = e.Graphics.MeasureString("背面土と壁体丸太面との摩擦角   ", FONTAP) : LINE1 = siz.Width
        siz = e.Graphics.MeasureString("ｑ ＝ ", FONTAP) : LINE2 = siz.Width
        If e.Graphics.MeasureString(PTEXT(10), FONTAP).Width > e.Graphics.MeasureString(PTEXT(3), FONTAP).Width Then
            siz = e.Graphics.MeasureString(PTEXT(10), FONTAP) : LINE3 = (siz.Width + 12)
        Else
            siz = e.Graphics.MeasureString(PTEXT(3), FONTAP) : LINE3 = (siz.Width + 12)
        End If
        siz = e.Graphics.MeasureString(BSE2, FONTAP) : LINE4 = siz.Width
        e.Graphics.DrawString("背面土の粘着力", FONTAP, System.Drawing.Brushes.Black, X5, Y5)
        e.Graphics.DrawString("Ｃ ＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5, stringFormat02)
        e.Graphics.DrawString(PTEXT(14), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5, stringFormat02)
        e.Graphics.DrawString(BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5)
        ' The superscript 2 (offset 2 px instead of 4) marks the cohesion unit as squared.
        e.Graphics.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 - 2, Y5 - 2)

        e.Graphics.DrawString("背面土と壁体丸太面との摩擦角  ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 24)
        e.Graphics.DrawString("δ ＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(PTEXT(3), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(" 度", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)

        ' After this step Y5 is 746, so the cohesion formula block starts at 802.
        Y5 = Y5 + 24
        e.Graphics.DrawString("壁体背面と鉛直面との角度  ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 24)
        e.Graphics.DrawString("α ＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(PR(300), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
        e.Graphics.DrawString(" 度", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)

        e.Graphics.DrawString("土圧力", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56)
        ' LINE1 becomes the symbol column width again and stays fixed for the rest of the page,
        ' whereas LINE2 and LINE3 are reused for the radical signs.
        siz = e.Graphics.MeasureString("　Ｐγh", FONTAP) : LINE1 = siz.Width

        e.Graphics.DrawString("Ｐｃ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56, stringFormat02)
        e.Graphics.DrawString("＝ －２Ｃ　ＫA ・Ｈ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56)

        ' A full-width space has been left in the formula text so that a square-root sign can be
        ' drawn over ＫA: X6 is where ＫA begins, and LINE3 is how long the overbar is.
        siz = e.Graphics.MeasureString("＝ －２Ｃ ", FONTAP) : LINE2 = siz.Width
        siz = e.Graphics.MeasureString("ＫA  ", FONTAP) : LINE3 = siz.Width
        X6 = X5 + LINE1 + LINE2
        ' The radical is drawn in three strokes: a short tick down to y+70, a rising stroke up to
        ' y+54, then the overbar.
        e.Graphics.DrawLine(System.Drawing.Pens.Black, X6, Y5 + 67, X6 + 4, Y5 + 70)
        e.Graphics.DrawLine(System.Drawing.Pens.Black, X6 + 4, Y5 + 70, X6 + 8, Y5 + 54)
        e.Graphics.DrawLine(System.Drawing.Pens.Black, X6 + 8, Y5 + 54, X6 + LINE3 + 4, Y5 + 54)

        ' The three spaces after the second × leave room for the hand-drawn radical over PR(301).
        e.Graphics.DrawString("＝ -2 × " & PTEXT(14) & " ×   " & PR(301) & " ×" & PTEXT(0), FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 20)
        ' The radical is placed from the measured width of the text that comes before PR(301), and
        ' its overbar covers PR(301) plus two spaces.
        siz = e.Graphics.MeasureString("＝ -2 × " & PTEXT(14) & " ×", FONTAP) : LINE2 = siz.Width
        siz = e.Graphics.MeasureString(PR(301) & "  ", FONTAP) : LINE3 = siz.Width
        X6 = X5 + LINE1 + LINE2
        e.Graphics.DrawLine(System.Drawing.Pens.Black, X6, Y5 + 67 + 20, X6 + 4, Y5 + 70 + 20)
        e.Graphics.DrawLine(System.Drawing.Pens.Black, X6 + 4, Y5 + 70 + 20, X6 + 8, Y5 + 54 + 20)
        ' The strokes are the same as above, moved 20 px down, with the overbar running 4 px
        ' further.
        e.Graphics.DrawLine(System.Drawing.Pens.Black, X6 + 8, Y5 + 54 + 20, X6 + LINE3 + 8, Y5 + 54 + 20)
        e.Graphics.DrawString("＝ " & PR(307) & BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40)

        e.Graphics.DrawString("水平分力", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32)
        e.Graphics.DrawString("Ｐch", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32, stringFormat02)
        e.Graphics.DrawString("＝ Ｐc・cos(δ＋α)", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32)
        ' Recomputed with the same sign handling as in the unit-weight section, so that the
        ' cohesion cosine and sine lines show δ － |C(0)| or δ ＋ |C(0)|.
        DAT1 = VB.Format(System.Math.Abs(C(0)), "##0.000")
        If C(0) < 0 Then
            e.Graphics.DrawString("＝ " & PR(307) & " × cos( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 20)
        Else
            e.Graphics.DrawString("＝ " & PR(307) & " × cos( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 20)
        End If
        e.Graphics.DrawString("＝ " & PR(310) & BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40)

        e.Graphics.DrawString("　作用位置", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 32)
        e.Graphics.DrawString("　Ｙp", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 32, stringFormat02)
        ' The cohesion results follow the same row offsets as the unit-weight section, using HDAT2
        ' and PR(310), PR(313) and PR(624) in place of HDAT1 and PR(308), PR(311) and PR(620).
        e.Graphics.DrawString("＝ " & HDAT2 & " m", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 32)

        e.Graphics.DrawString("鉛直分力", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 64)
        e.Graphics.DrawString("Ｐcv", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64, stringFormat02)
        e.Graphics.DrawString("＝ Ｐc・sin(δ＋α)", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64)
        If C(0) < 0 Then
            e.Graphics.DrawString("＝ " & PR(307) & " × sin( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 20)
        Else
            e.Graphics.DrawString("＝ " & PR(307) & " × sin( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 20)
        End If
        e.Graphics.DrawString("＝ " & PR(313) & BSE2, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 40)

        e.Graphics.DrawString("　作用位置", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32)
        e.Graphics.DrawString("　Ｘp", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32, stringFormat02)
        e.Graphics.DrawString("＝ " & PR(624) & " m", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 56 + 40 + 32 + 40 + 64 + 40 + 32)

    End Sub
End Class
