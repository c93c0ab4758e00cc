Option Strict Off
Option Explicit On

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one whole printed page for the overturning check by using the shared fields Y5, X5 and
    ''' LINE1 to LINE8 as a moving pen position: each block sets an origin, measures its text, then
    ''' places numbers and fraction bars relative to it.
    ''' </summary>
    Private Sub PrintDocument8_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument8.PrintPage
        ' PNO goes up before the header and footer are drawn, so this page prints its own number.
        PNO += 1
        ' These common page routines all receive the same Graphics object before any body text is
        ' drawn, and PageNomber runs after PNO has been incremented.
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)
        With e.Graphics
            ' Str puts a leading space in front of a non-negative number, so BPNON prints slightly
            ' indented at the bottom-left, y = 1100.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            .DrawString("　　2.　安定計算（直接基礎）", FONTAP, Brushes.Black, 116, 100)
            Call Tento(e.Graphics)


            ' The V, H and M block starts at (450, 180), and its rows fall at y = 212, 236 and
            ' 260, 24 units apart.
            Y5 = 180

            X5 = 450

            .DrawString("    (1)　転倒に対する安定計算", FONTAP, Brushes.Black, 116, 132)

            'タイトル　"　Ｖ　＝　"　の長さを測る
            LINE1 = .MeasureString("Ｖ ", FONTAP).Width
            ' LINE1 is the width of "Ｖ ", so all three "＝" columns line up one symbol-width right
            ' of X5.
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5, Y5 + 32)
            ' PR(344) and PR(345) take the BSE1 suffix and PR(343) takes BSE10; PR(343) and
            ' PR(344) are reused below as the numeric M and V in section b.
            .DrawString("＝ " & PR(344) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5, Y5 + 56)
            .DrawString("＝ " & PR(345) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5, Y5 + 80)
            .DrawString("＝ " & PR(343) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)

            'ａ．転倒に対する安全率の照査 
            X5 = 188
            ' Section a gets a fresh origin (188, 282), so nothing here depends on the block above
            ' except the shared width fields, which are remeasured.
            Y5 = 282
            .DrawString("       ａ．転倒に対する安全率の照査", FONTAP, Brushes.Black, 116, Y5 + 32)
            LINE1 = .MeasureString("Ｆo ", FONTAP).Width
            LINE2 = .MeasureString("Ｆo ＝ ", FONTAP).Width
            LINE3 = .MeasureString(" Ｍr ", FONTAP).Width

            .DrawString(" Ｍr", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 64)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 80, X5 + LINE2 + LINE3, Y5 + 80)
            .DrawString("Ｆo ＝ ", FONTAP, Brushes.Black, X5, Y5 + 72)
            .DrawString(" Ｍo", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 80)
            ' LINE4 is the wider of PR(341) and PR(342) with padding, so one bar fits both
            ' numbers; each is drawn at the bar's midpoint, LINE4 / 2, with stringFormat01.
            If .MeasureString(" " & PR(342) & " ", FONTAP).Width < _
                .MeasureString(" " & PR(341) & " ", FONTAP).Width Then
                LINE4 = .MeasureString(" " & PR(341) & " ", FONTAP).Width
            Else
                LINE4 = .MeasureString(" " & PR(342) & " ", FONTAP).Width
            End If

            ' The verdict tests C(46) but prints PR(346), so the two must hold the same figure.
            ' Exactly 1.5 counts as OK.
            If C(46) < 1.5 Then
                DAT1 = " ＝ " & PR(346) & " ＜ 1.5 ----- NG"
            Else
                DAT1 = " ＝ " & PR(346) & " ≧ 1.5 ----- OK"
            End If
            ' The numeric fraction sits 36 units below the symbolic Mr/Mo one (bar at Y5 + 116
            ' against Y5 + 80), and DAT1 begins exactly at the bar's right end, X5 + LINE2 +
            ' LINE4.
            .DrawString(PR(342), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 100, stringFormat01)
            ' Placing "＝ " at X5 + LINE1 lines it up under the "＝" of "Ｆo ＝ " in the row above.
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 108)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 116, X5 + LINE2 + LINE4, Y5 + 116)
            .DrawString(PR(341), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 116, stringFormat01)
            ' This gap keeps the legend lines clear of the lower fraction.
            Y5 = Y5 + 4
            ' After the 4-unit shift Y5 is 286, so the legend rows land at 430, 450 and 470;
            ' symbols are drawn at X5 + 55 with stringFormat02 and their descriptions start 3
            ' units to the right.
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
            .DrawString("Ｆo", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：安全率", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)
            .DrawString("Ｍr", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
            .DrawString("：抵抗モーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
            .DrawString("Ｍo", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
            .DrawString("：転倒モーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)

            ' ｂ.転倒に対する合力の作用位置の照査
            Y5 = Y5 + 216
            ' Y5 becomes 502 here, and every row of section b is an offset from it.
            .DrawString("       ｂ．転倒に対する合力の作用位置の照査", FONTAP, Brushes.Black, 116, Y5)
            ' Section b measures its own spacing, because section a's LINE1 to LINE4 no longer
            ' fit.
            LINE1 = .MeasureString("ｅ ＝ ", FONTAP).Width
            LINE2 = .MeasureString(" Ｂ ", FONTAP).Width
            LINE3 = .MeasureString("ｅ ＝ Ｂ  －  ", FONTAP).Width

            ' The symbolic formula e = B/2 − M/V uses two bars at Y5 + 48; LINE3 is where the
            ' second fraction starts, and M and V are centred on LINE3 + LINE2 / 2.
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(" Ｍ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
            .DrawLine(Pens.Black, X5 + LINE3, Y5 + 48, X5 + LINE3 + LINE2, Y5 + 48)

            ' The run of spaces in this string leaves room for the B/2 fraction drawn over it.
            .DrawString("ｅ ＝      －", FONTAP, Brushes.Black, X5, Y5 + 40)

            .DrawString(" ２ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 48)
            .DrawString(" Ｖ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 48, stringFormat01)

            ' PTEXT slots 43 to 47 are rewritten every time a page is printed.
            PTEXT(43) = " " & PR(349) ' Bo
            PTEXT(44) = " " & PR(343) ' MO
            PTEXT(45) = " " & PR(344) ' Vo
            ' Only C(51) = 1 gives "≦"; any other value, including 0, gives "＞". The OK/NG choice
            ' for PTEXT(47) further down tests the same condition, so the sign and the verdict
            ' agree.
            If C(51) = 1 Then
                PTEXT(46) = "＝ " & PR(350) & " m ≦ ± " ' e
            Else
                PTEXT(46) = "＝ " & PR(350) & " m ＞ ± " ' e
            End If
            LINE2 = .MeasureString("ｅ ", FONTAP).Width
            LINE3 = .MeasureString(PTEXT(43), FONTAP).Width
            ' LINE4 again takes the wider of the two strings, here PTEXT(44) and PTEXT(45), so the
            ' M/V bar covers both.
            If .MeasureString(PTEXT(44), FONTAP).Width < _
                .MeasureString(PTEXT(45), FONTAP).Width Then
                LINE4 = .MeasureString(PTEXT(45), FONTAP).Width
            Else
                LINE4 = .MeasureString(PTEXT(44), FONTAP).Width
            End If
            ' LINE5 is the width of the Bo fraction plus the minus sign, and it fixes where the
            ' M/V fraction starts; the constants 16 and 18 shift that fraction right so it clears
            ' the " －  " drawn at X5 + LINE1 + LINE3 + 8.
            LINE5 = .MeasureString(PTEXT(43) & " －  ", FONTAP).Width
            LINE6 = .MeasureString(PTEXT(46), FONTAP).Width

            .DrawString(PTEXT(43), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 68, stringFormat01) 'Bo
            .DrawString(PTEXT(44), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 68, stringFormat01) 'MO
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 84, X5 + LINE1 + LINE3 + 4, Y5 + 84)
            .DrawLine(Pens.Black, X5 + LINE1 + LINE5 + 18, Y5 + 84, X5 + LINE1 + LINE5 + LINE4 + 16, Y5 + 84)

            .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 76)
            .DrawString(" －  ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + 8, Y5 + 76)
            .DrawString("2", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 84, stringFormat01)
            .DrawString(PTEXT(45), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 84, stringFormat01) 'Vo

            ' The third row chains its pieces left to right: the PTEXT(46) text, then the symbolic
            ' B/6 at + LINE6, then "＝ ±" at + LINE7, then the numeric Bo/6 ending at + LINE8 +
            ' LINE5.
            .DrawString(PTEXT(46), FONTAP, Brushes.Black, X5 + LINE2, Y5 + 112)
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 104)
            LINE7 = .MeasureString(" Ｂ", FONTAP).Width
            LINE8 = .MeasureString(" ± ", FONTAP).Width
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6, Y5 + 120, X5 + LINE2 + LINE6 + LINE7, Y5 + 120)
            .DrawString(" ＝ ± ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7, Y5 + 112)

            .DrawString(" ６ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 120)
            ' PTEXT(43) is drawn again here, so this fraction has the same width LINE3 as the Bo/2
            ' one.
            .DrawString(PTEXT(43), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 104, stringFormat01) 'Bo
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 + 8, Y5 + 120, _
                      X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 10, Y5 + 120)

            .DrawString("6", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 120, stringFormat01)

            If C(51) = 1 Then
                ' The limit is C(49)/6, and the label and verdict are literal text in the format
                ' pattern. For example, 3.6 prints " ＝± 0.600 m ----- OK" when C(51) = 1.
                PTEXT(47) = Format(C(49) / 6, " ＝± ###,##0.000 m ----- OK")
            Else
                PTEXT(47) = Format(C(49) / 6, " ＝± ###,##0.000 m ----- NG")
            End If
            ' The verdict starts 8 units past the end of the numeric Bo/6 fraction, using the same
            ' chained offsets as its bar.
            .DrawString(PTEXT(47), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 8, Y5 + 112)
            ' This gap keeps the legend lines clear of the B/6 fraction.
            Y5 = Y5 + 8
            ' After the 8-unit shift Y5 is 510, so the four legend rows fall at 654, 674, 694 and
            ' 714.
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
            .DrawString("ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：荷重の偏心距離（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)
            .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
            .DrawString("：基礎幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
            ' The units shown in the legend, BSE10 for M and BSE1 for V, match the suffixes used
            ' in the V, H and M block at the top of the page.
            .DrawString("：基礎前面を中心とするモーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 204, stringFormat02)
            .DrawString("：基礎底面に作用する鉛直荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 204)

        End With
    End Sub


End Class
