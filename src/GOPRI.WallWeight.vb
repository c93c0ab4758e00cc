' Prints the wall self-weight page of the report, per 1 m of width: (1) the wall volume, (2) the
' wall weight and (3) the centroid. Each part is written as a formula line, a substituted line and
' a result line, followed by a "ここに、" legend for the symbols. The value of D(0) picks one of three
' layouts. When it is 2, the wall is A'B'C'D' and an effective frame width L is added. When it is
' 1, the weight deducts V1 and V2. Any other value gives the plain ABCD form. Y5 and J carry the
' vertical position from one block to the next, so each block depends on the offsets added before
' it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Color

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per page of PrintDocument5. HasMorePages is never set and keeps its default of
    ''' False, so the print job ends after this single page.
    ''' </summary>
    Private Sub PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage


        ' PNO is incremented before PageNomber runs, so the number printed on this page is the
        ' value after the increment.
        PNO = PNO + 1
        ' The shared page frame, date, page number and footer are drawn first, and the calculation
        ' text is laid on top of them.
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)
        ' Str puts a leading space before a non-negative number, so BPNON prints one character to
        ' the right of x=20.
        e.Graphics.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
        ' X5 is the left edge of the formula column. Y5 is the running top of the current block
        ' and is moved down as each block is finished.
        X5 = 188
        Y5 = 100
        X6 = 260
        e.Graphics.DrawString("　　2.　躯体自重の計算(単位幅1ｍ当り)", FONTAP, Brushes.Black, 116, Y5)
        ' The heading names the wall A'B'C'D' only when D(0)=2. Every later "D(0) = 2" test
        ' switches the labels in the same way.
        If D(0) = 2 Then
            e.Graphics.DrawString("　　 (1)　壁体全体（A'B'C'D'）体積", FONTAP, Brushes.Black, 116, Y5 + 32)
        Else
            e.Graphics.DrawString("　　 (1)　壁体全体（ABCD）体積", FONTAP, Brushes.Black, 116, Y5 + 32)
        End If

        ' LINE1 is the width of "Ｖ ". The continuation lines start at X5+LINE1, so their "＝" signs
        ' line up under the first one.
        SIZE1 = e.Graphics.MeasureString("Ｖ ", FONTAP)
        LINE1 = SIZE1.Width
        e.Graphics.DrawString("Ｖ ", FONTAP, Brushes.Black, X5, Y5 + 64)
        e.Graphics.DrawString("＝ 1/2×Σ(Xi+1・Yi－Xi・Yi+1)×Ｌ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

        If D(0) = 2 Then
            PTEXT(31) = "＝　" & PR(314) & " × " & PR(340) & " m"
            PTEXT(32) = "＝　" & Format(C(14) * C(40), "###,##0.000 m")
        Else
            PTEXT(31) = "＝　" & PR(314) & " × 1.000 m"
            PTEXT(32) = "＝　" & Format(C(14), "###,##0.000 m")
        End If
        ' The result string is measured so that the cube superscript can be placed just past its
        ' trailing "m".
        SIZE1 = e.Graphics.MeasureString(PTEXT(32), FONTAP)
        LINE2 = SIZE1.Width
        e.Graphics.DrawString(PTEXT(31), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
        e.Graphics.DrawString(PTEXT(32), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
        ' "3" is drawn in the smaller FONTMP, 2 units left of the end of the result line and 2
        ' units higher, so it sits as an exponent on "m".
        e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 2, Y5 + 102)

        ' Only the D(0)=2 layout prints how the effective width L is derived. It takes three rows
        ' at offsets 128 to 168.
        If D(0) = 2 Then

            SIZE1 = e.Graphics.MeasureString("＊ 枠の有効幅：Ｌ", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("＊ 枠の有効幅：Ｌ", FONTAP, Brushes.Black, X5, Y5 + 128)
            e.Graphics.DrawString("＝（枠の幅－立成木径）／枠の幅 ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)


            DAT1 = "＝（ " & PR(163) & " － " & PR(144) & " ）／ " & PR(163)
            DAT2 = "＝　" & Format((D(160) - D(141)) / D(160), "###,##0.000 m")
            e.Graphics.DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            e.Graphics.DrawString(DAT2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 168)
            ' This shifts everything below down by 64 to leave room for the extra L rows. The
            ' other branch adds nothing, so both branches reach the legend with the right offset.
            Y5 = Y5 + 64
        Else
            Y5 = Y5 + 0
        End If

        ' In the legend, each symbol is drawn at X5+55 using stringFormat02, and its description
        ' starts at X5+58. The two spaces in "m  " leave the gap where the superscript is drawn.
        e.Graphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 132)
        e.Graphics.DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
        If D(0) = 2 Then
            e.Graphics.DrawString("：壁体全体（A'B'C'D'）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
            SIZE1 = e.Graphics.MeasureString("：壁体全体（A'B'C'D'）体積（m", FONTAP)
            LINE2 = SIZE1.Width
            ' The "3" is placed at the measured width of the text up to "（m". It is drawn 4 units
            ' above the row so that it reads as m³.
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE2 - 2, Y5 + 128)
            e.Graphics.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)

            e.Graphics.DrawString("：枠の有効幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)
        Else
            e.Graphics.DrawString("：壁体全体（ABCD）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
            SIZE1 = e.Graphics.MeasureString("：壁体全体（ABCD）体積（m", FONTAP)
            LINE2 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE2 - 2, Y5 + 128)
            e.Graphics.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)

            e.Graphics.DrawString("：奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)
        End If
        e.Graphics.DrawString("Ｘi", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
        e.Graphics.DrawString("：各点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
        e.Graphics.DrawString("Ｙi", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
        e.Graphics.DrawString("：各点のＹ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)


        ' Each branch sets the plan origin (PLANX1, PLANY1) and size (PLANSIZEX, PLANSIZEY) just
        ' before its drawing calls. Each branch also sets J, the anchor for the coordinate table
        ' below the figure.
        If D(0) = 2 Then
            ' The corner X values are set in from X(1) and X(2) by D(141)+D(135)/2. For example,
            ' X(1)=0, D(141)=0.2 and D(135)=0.1 give A1=0.25.
            A1 = X(1) + (D(141) + D(135) / 2)
            A2 = X(2) - (D(141) + D(135) / 2)
            A3 = Y(1)
            A4 = Y(1) - (D(142) - (D(158) + D(138) + D(135) / 2))
            PLANX1 = 200
            PLANY1 = Y5 + 240
            PLANSIZEX = 190
            PLANSIZEY = 180

            ' Only this branch assigns A1 to A4 before drawing; the other two branches call DOATU
            ' and ZAHYOU instead. J is set 10 units higher here than in those branches.
            Call KIWAKUTUME(e.Graphics)
            J = Y5 + 370
        ElseIf D(0) = 1 Then
            PLANX1 = 200
            PLANY1 = Y5 + 260
            PLANSIZEX = 220
            PLANSIZEY = 220

            Call DOATU(e.Graphics)
            Call ZAHYOU(e.Graphics)
            J = Y5 + 380

        Else
            PLANX1 = 260
            PLANY1 = Y5 + 240
            PLANSIZEX = 180
            PLANSIZEY = 180

            Call DOATU(e.Graphics)
            Call ZAHYOU(e.Graphics)
            J = Y5 + 380
        End If

        ' The loop draws six horizontal rules at 20-unit spacing from J3. That gives one header
        ' row plus four point rows, one for each corner.
        J2 = 5
        J3 = J + 65
        For I = 0 To J2
            J4 = J3 + I * 20
            ' The x values are integer divisions: 729\3+1=244 and 1449\3+1=484, so the table spans
            ' x 244 to 484.
            e.Graphics.DrawLine(Pens.Black, 729 \ 3 + 1, J4, 1449 \ 3 + 1, J4)
        Next I
        ' J4 still holds its last loop value, J3+100, so the four vertical rules run the full
        ' table height. They fall at x 244, 292, 388 and 484, which gives the name, X and Y
        ' columns.
        e.Graphics.DrawLine(Pens.Black, 729 \ 3 + 1, J3, 729 \ 3 + 1, J4)
        e.Graphics.DrawLine(Pens.Black, 873 \ 3 + 1, J3, 873 \ 3 + 1, J4)
        e.Graphics.DrawLine(Pens.Black, 1161 \ 3 + 1, J3, 1161 \ 3 + 1, J4)
        e.Graphics.DrawLine(Pens.Black, 1449 \ 3 + 1, J3, 1449 \ 3 + 1, J4)

        ' The caption sits above the table top at J+65. The column headings at J+68 fall inside
        ' the header row. J5 (J+88) is the first data row.
        e.Graphics.DrawString("形状の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
        e.Graphics.DrawString("点名", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
        e.Graphics.DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
        e.Graphics.DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
        J5 = J + 88
        ' The primed corners are a rectangle. A' and B' share X=A1, C' and D' share X=A2, A' and
        ' D' share the top Y=A3, and B' and C' share Y=A4. Each value is formatted to three
        ' decimals with thousands separators.
        If D(0) = 2 Then
            A1 = X(1) + (D(141) + D(135) / 2)
            A2 = X(2) - (D(141) + D(135) / 2)
            A3 = Y(1)
            A4 = Y(1) - (D(142) - (D(158) + D(138) + D(135) / 1))
            e.Graphics.DrawString("A'", FONTAP, Brushes.Black, 276, J5, stringFormat02)
            e.Graphics.DrawString(Format(A1, "###,##0.000"), FONTAP, Brushes.Black, 384, J5, stringFormat02)
            e.Graphics.DrawString(Format(A3, "###,##0.000"), FONTAP, Brushes.Black, 480, J5, stringFormat02)
            e.Graphics.DrawString("B'", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
            e.Graphics.DrawString(Format(A1, "###,##0.000"), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
            e.Graphics.DrawString(Format(A4, "###,##0.000"), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
            e.Graphics.DrawString("C'", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
            e.Graphics.DrawString(Format(A2, "###,##0.000"), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
            e.Graphics.DrawString(Format(A4, "###,##0.000"), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
            e.Graphics.DrawString("D'", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
            e.Graphics.DrawString(Format(A2, "###,##0.000"), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
            e.Graphics.DrawString(Format(A3, "###,##0.000"), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)
        Else

            ' The ABCD rows draw PR entries as they stand. The index order is not sequential: A
            ' uses 602/603, B 600/601, C 606/607 and D 604/605.
            e.Graphics.DrawString("A", FONTAP, Brushes.Black, 276, J5, stringFormat02)
            e.Graphics.DrawString(PR(602), FONTAP, Brushes.Black, 384, J5, stringFormat02)
            e.Graphics.DrawString(PR(603), FONTAP, Brushes.Black, 480, J5, stringFormat02)
            e.Graphics.DrawString("B", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
            e.Graphics.DrawString(PR(600), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
            e.Graphics.DrawString(PR(601), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
            e.Graphics.DrawString("C", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
            e.Graphics.DrawString(PR(606), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
            e.Graphics.DrawString(PR(607), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
            e.Graphics.DrawString("D", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
            e.Graphics.DrawString(PR(604), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
            e.Graphics.DrawString(PR(605), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)

        End If

        ' J5+70 is 10 units below the last rule at J5−23+100, so part (2) starts just under the
        ' table.
        Y5 = J5 + 70

        ' The D(0)=1 layout subtracts V1 and V2 from V before multiplying by γ1. The weight comes
        ' from PR(329) in this layout and from PR(315) in the other layouts.
        If D(0) = 1 Then
            e.Graphics.DrawString("　　 (2)　控木・横木控除後の壁体（ABCD）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
            SIZE1 = e.Graphics.MeasureString("Ｗ ", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("Ｗ ", FONTAP, Brushes.Black, X5, Y5 + 64)
            e.Graphics.DrawString("＝ ｛Ｖ－（V1＋V2）｝×γ1", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

            ' The substituted line strings together PR(314) for V, PR(325) and PR(327) for V1 and
            ' V2, and PR(115) for γ1.
            PTEXT(33) = "＝ ｛ " & PR(314) & " －（ " & PR(325) & " ＋ " & PR(327) & " ）｝× " & PR(115)
            ' BSE2 supplies the weight unit. It is appended to the result and also used inside the
            ' legend parentheses.
            PTEXT(34) = "＝ " & PR(329) & BSE2

            SIZE1 = e.Graphics.MeasureString(PTEXT(34), FONTAP)
            LINE2 = SIZE1.Width
            e.Graphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            e.Graphics.DrawString(PTEXT(34), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            e.Graphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 136)
            e.Graphics.DrawString("Ｗ", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
            e.Graphics.DrawString("：控木・横木控除後の壁体（ABCD）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
            e.Graphics.DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
            e.Graphics.DrawString("：壁体全体（ABCD）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
            SIZE1 = e.Graphics.MeasureString("：壁体全体（ABCD）体積（m", FONTAP)
            LINE1 = SIZE1.Width
            ' In part (2) the "3" is placed at the full measured width with no −2 nudge, and 2
            ' units above the row.
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
            e.Graphics.DrawString("V1", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
            e.Graphics.DrawString("：控木の体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
            SIZE1 = e.Graphics.MeasureString("：控木の体積（m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
            e.Graphics.DrawString("V2", FONTAP, Brushes.Black, X5 + 55, Y5 + 196, stringFormat02)
            e.Graphics.DrawString("：横木の体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 196)
            SIZE1 = e.Graphics.MeasureString("：横木の体積（m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 194)

            e.Graphics.DrawString("γ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 216, stringFormat02)
            e.Graphics.DrawString("：壁体土の単位体積重量(" & BSE2 & "  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 216)
            SIZE1 = e.Graphics.MeasureString("：壁体土の単位体積重量(" & BSE2, FONTAP)
            LINE1 = SIZE1.Width
            ' The superscript is placed after the measured "(" plus BSE2, so it lands in the two
            ' spaces left before ")". This makes BSE2 read as a per-cubic-metre unit.
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 214)
            ' This layout advances 248 because its legend has five rows. The other layout advances
            ' 208 for three rows.
            Y5 = Y5 + 248

        Else
            If D(0) = 2 Then
                e.Graphics.DrawString("　　 (2)　壁体（A'B'C'D'）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
            Else
                e.Graphics.DrawString("　　 (2)　壁体（ABCD）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
            End If
            SIZE1 = e.Graphics.MeasureString("Ｗ ", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("Ｗ ", FONTAP, Brushes.Black, X5, Y5 + 64)
            e.Graphics.DrawString("＝ Ｖ×γ1", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            ' With D(0)=2 the volume is recomputed as C(14)×C(40) and formatted here. Otherwise
            ' PR(314) is shown. Both are multiplied by PTEXT(13), which is never assigned in this
            ' handler.
            If D(0) = 2 Then
                PTEXT(33) = "＝ " & Format(C(14) * C(40), "###,##0.000") & "× " & PTEXT(13)
            Else
                PTEXT(33) = "＝ " & PR(314) & "× " & PTEXT(13)
            End If

            ' The result line is the same PR(315) in both layouts; only the substituted volume
            ' differs.
            PTEXT(34) = "＝ " & PR(315) & BSE2
            SIZE1 = e.Graphics.MeasureString(PTEXT(34), FONTAP)
            LINE2 = SIZE1.Width
            e.Graphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            e.Graphics.DrawString(PTEXT(34), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            e.Graphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 136)
            e.Graphics.DrawString("Ｗ", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
            
            If D(0) = 2 Then
                e.Graphics.DrawString("：壁体（A'B'C'D'）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                e.Graphics.DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                e.Graphics.DrawString("：壁体全体（A'B'C'D'）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                SIZE1 = e.Graphics.MeasureString("：壁体全体（A'B'C'D'）体積（m", FONTAP)
                LINE1 = SIZE1.Width
                e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
            Else
                e.Graphics.DrawString("：壁体（ABCD）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                e.Graphics.DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                e.Graphics.DrawString("：壁体全体（ABCD）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                SIZE1 = e.Graphics.MeasureString("：壁体全体（ABCD）体積（m", FONTAP)
                LINE1 = SIZE1.Width
                e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
            End If

            e.Graphics.DrawString("γ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
            e.Graphics.DrawString("：壁体土の単位体積重量(" & BSE2 & "  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
            SIZE1 = e.Graphics.MeasureString("：壁体土の単位体積重量(" & BSE2, FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)

            Y5 = Y5 + 208
        End If

        If D(0) = 2 Then
            e.Graphics.DrawString("　　 (3)　壁体（A'B'C'D'）の図心位置", FONTAP, Brushes.Black, 116, Y5)
        Else
            e.Graphics.DrawString("　　 (3)　壁体（ABCD）の図心位置", FONTAP, Brushes.Black, 116, Y5)
        End If

        ' The numerator Gx is rebuilt as C(14)×C(16), and Gy as C(14)×C(17). The printed centroids
        ' PR(316) and PR(317) come from elsewhere. For example, C(14)=2.5 and C(16)=1.2 print Gx
        ' as 3.000.
        PTEXT(33) = "Ｘ ＝ Ｇx／Ａ ＝ " & Format(C(14) * C(16), "###,##0.000") & " ／ " & PR(314) & " ＝ " & PR(316) & " ｍ "
        e.Graphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 32)
        PTEXT(33) = "Ｙ ＝ Ｇy／Ａ ＝ " & Format(C(14) * C(17), "###,##0.000") & " ／ " & PR(314) & " ＝ " & PR(317) & " ｍ "
        e.Graphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 56)
        ' The legend for part (3) is pulled up 8 units relative to its heading, so its rows start
        ' at the heading's Y5+88.
        Y5 = Y5 - 8

        e.Graphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 96)
        e.Graphics.DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 96, stringFormat02)
        If D(0) = 2 Then
            e.Graphics.DrawString("：壁体（A'B'C'D'）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
            e.Graphics.DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
            e.Graphics.DrawString("：壁体（A'B'C'D'）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)

            e.Graphics.DrawString("Ｇx", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
            e.Graphics.DrawString("：壁体（A'B'C'D'）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
            SIZE1 = e.Graphics.MeasureString("：壁体（A'B'C'D'）断面１次モーメント(m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 134)

            e.Graphics.DrawString("Ｇy", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
            e.Graphics.DrawString("：壁体（A'B'C'D'）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
            SIZE1 = e.Graphics.MeasureString("：壁体（A'B'C'D'）断面１次モーメント(m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)

            e.Graphics.DrawString("Ａ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
            e.Graphics.DrawString("：壁体全体（A'B'C'D'）面積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
            SIZE1 = e.Graphics.MeasureString("：壁体全体（A'B'C'D'）面積（m", FONTAP)
            LINE1 = SIZE1.Width
            ' Area uses the exponent "2" instead of "3", with the same measured placement as the
            ' moment rows.
            e.Graphics.DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
        Else
            e.Graphics.DrawString("：壁体（ABCD）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
            e.Graphics.DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
            e.Graphics.DrawString("：壁体（ABCD）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)

            e.Graphics.DrawString("Ｇx", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
            e.Graphics.DrawString("：壁体（ABCD）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
            SIZE1 = e.Graphics.MeasureString("：壁体（ABCD）断面１次モーメント(m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 134)

            e.Graphics.DrawString("Ｇy", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
            e.Graphics.DrawString("：壁体（ABCD）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
            SIZE1 = e.Graphics.MeasureString("：壁体（ABCD）断面１次モーメント(m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)

            e.Graphics.DrawString("Ａ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
            e.Graphics.DrawString("：壁体全体（ABCD）面積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
            SIZE1 = e.Graphics.MeasureString("：壁体全体（ABCD）面積（m", FONTAP)
            LINE1 = SIZE1.Width
            e.Graphics.DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)

        End If

    End Sub
End Class
