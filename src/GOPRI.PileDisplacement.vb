' Draws the printed report section on pile-body displacement and section forces for
' PrintDocument22. Each formula appears twice: first in symbols, then with numeric values from PR
' substituted, followed by the result. C(70) chooses between two layouts. A value of 1 gives the
' semi-infinite pile layout with δ, f, α, lm and Mm. Any other value gives the finite-length
' layout, where D(201) also picks which tip-condition constants C1 to C4 and Δ are shown. The
' layout relies on shared form state: X5/Y5 act as a pen position, LINE1 to LINE8 hold measured
' text widths used as horizontal offsets, and DAT1 carries the formatted millimetre value.
Option Strict Off
Option Explicit On

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the same content every time it runs and never sets e.HasMorePages. With the framework
    ''' default of False, printing therefore ends after this page.
    ''' </summary>
    Private Sub PrintDocument22_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument22.PrintPage

        Dim SIZE As SizeF

        ' PNO is incremented before the helper calls, so any helper that reads it sees this page's
        ' count.
        PNO = PNO + 1

        ' All five helpers draw on the same Graphics before the section content. Anything drawn
        ' below is painted after them.
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)

        With e.Graphics

            ' Str puts a leading space before non-negative numbers. The value is placed at fixed
            ' coordinates that do not depend on Y5.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            ' X5 is the left edge of the formula column, and Y5 is the vertical cursor. Every
            ' block draws at fixed offsets from Y5 and then advances it, so moving a block means
            ' moving its advance with it.
            X5 = 188
            Y5 = 100

            .DrawString("　　5.　くい本体の変位・断面力", FONTAP, Brushes.Black, 116, Y5)

            ' Only C(70) = 1 takes this semi-infinite branch; any other value, including 0, falls
            ' to the finite-length layout in the Else part.
            If C(70) = 1 Then
                .DrawString("    　弾性床上のはりの理論に基づき半無限長くいとして林－Changの式により算出する。", FONTAP, Brushes.Black, 116, Y5 + 32)

                ' Skips the heading and the one-line explanation (32 per text line), so the δ
                ' heading lands at 164 when Y5 starts at 100.
                Y5 = Y5 + 32 * 2

                .DrawString("    　〈 杭頭変位 ：δ〉", FONTAP, Brushes.Black, 116, Y5)

                ' Measured widths turn into x offsets. LINE1 places "＝" after "δ " and LINE2 is
                ' where the fraction starts. LINE4 ends at the closing parenthesis, where the cube
                ' goes. LINE5 is the whole numerator, including the exponent gap, and serves as
                ' the fraction bar length.
                SIZE = .MeasureString("δ ", FONTAP)
                LINE1 = SIZE.Width

                SIZE = .MeasureString("δ ＝ ", FONTAP)
                LINE2 = SIZE.Width

                SIZE = .MeasureString(" １２ＥＩβ ", FONTAP)
                LINE3 = SIZE.Width

                SIZE = .MeasureString("（１＋βｈ）", FONTAP)
                LINE4 = SIZE.Width

                SIZE = .MeasureString("（１＋βｈ）1 ＋２ ", FONTAP)
                LINE5 = SIZE.Width

                ' Fraction geometry used throughout: numerator at Y5+32, bar at Y5+52, main text
                ' line at Y5+44, denominator at Y5+56. Exponents use FONTMP a couple of units
                ' above their base. The two spaces in this string leave room for the "3" drawn
                ' next.
                .DrawString("（１＋βｈ）  ＋２", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 32)

                ' The exponent sits just after the closing parenthesis. For example, LINE2 = 40
                ' and LINE4 = 120 put it at X5+158.
                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 2, Y5 + 30)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 52, X5 + LINE2 + LINE5, Y5 + 52)

                .DrawString("δ ", FONTAP, Brushes.Black, X5, Y5 + 44)

                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)

                .DrawString("  Ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE5, Y5 + 44)

                ' The denominator is placed at the bar's midpoint with stringFormat01. Its cube
                ' goes at half of LINE3 past that midpoint, minus 8, so it lands near the end of
                ' the padded "１２ＥＩβ" text.
                .DrawString("１２ＥＩβ", FONTAP, Brushes.Black, X5 + LINE2 + LINE5 / 2, Y5 + 56, stringFormat01)
                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE5 / 2 + LINE3 / 2 - 8, Y5 + 54)

                ' Advancing by 56 lets the substituted row reuse exactly the same offsets as the
                ' symbolic row above.
                Y5 = Y5 + 56

                ' In the substituted rows PR(210)×PR(404) takes the place of EI, PR(361) of β and
                ' PR(390) of h and PR(378) of H, matching the symbolic row above.
                SIZE = .MeasureString(" 12 ×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP)
                LINE3 = SIZE.Width

                SIZE = .MeasureString("（1＋" & PR(361) & "×" & PR(390) & "）", FONTAP)
                LINE4 = SIZE.Width

                SIZE = .MeasureString(" 12 ×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP)

                ' The bar must cover whichever of denominator and numerator is wider. For example,
                ' a denominator of 300 against a numerator of 250 gives LINE5 = 300, and both
                ' parts are centred at LINE5/2 = 150.
                If SIZE.Width > .MeasureString("（1＋" & PR(361) & "×" & PR(390) & "）3 ＋ 2 ", FONTAP).Width Then
                    LINE5 = .MeasureString(" 12 ×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP).Width
                Else
                    LINE5 = .MeasureString("（1＋" & PR(361) & "×" & PR(390) & "）3 ＋ 2 ", FONTAP).Width
                End If

                ' LINE6 is the full numerator width, needed to find the numerator's left edge once
                ' it is centred over the bar.
                LINE6 = .MeasureString("（1＋" & PR(361) & "×" & PR(390) & "）3 ＋ 2 ", FONTAP).Width

                ' C(62) is scaled by 1000 to print in mm beside the metre value. The format adds
                ' thousands separators and nine decimals, so 0.0123 prints as "12.300000000".
                DAT1 = Format((C(62) * 1000), "###,##0.000000000")

                ' Unlike the symbolic row, the numerator is centred, because the bar may be longer
                ' than the numerator when the denominator is wider.
                .DrawString("（1＋" & PR(361) & "×" & PR(390) & "）　＋ 2 ", FONTAP, Brushes.Black, X5 + LINE2 + LINE5 / 2, Y5 + 32, stringFormat01)

                ' Centre minus half the numerator gives its left edge; adding LINE4 reaches the
                ' closing parenthesis. For example, LINE5 = 300, LINE6 = 200 and LINE4 = 150 give
                ' X5+LINE2+150−100+150 = X5+LINE2+200.
                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE5 / 2 - LINE6 / 2 + LINE4, Y5 + 30)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 52, X5 + LINE2 + LINE5, Y5 + 52)

                .DrawString("δ ", FONTAP, Brushes.Black, X5, Y5 + 44)

                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)

                .DrawString("　× " & PR(378), FONTAP, Brushes.Black, X5 + LINE2 + LINE5, Y5 + 44)

                .DrawString("12 ×" & PR(210) & "×" & PR(404) & "×" & PR(361), FONTAP, Brushes.Black, X5 + LINE2 + LINE5 / 2, Y5 + 56, stringFormat01)

                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE5 / 2 + LINE3 / 2 - 8, Y5 + 54)

                ' The result row is two text lines below the substituted fraction. It shows the
                ' metre value and DAT1 in millimetres.
                .DrawString("＝ " & PR(362) & " ｍ ＝ " & DAT1 & " mm", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 88)

                ' The δ block ends here. The next heading starts 120 below the substituted row's
                ' base, which is 176 below the δ heading.
                Y5 = Y5 + 120

                .DrawString("    　〈 地表面変位：ｆ 〉", FONTAP, Brushes.Black, 116, Y5)

                ' The f block repeats the δ layout, but the numerator "１＋βｈ" carries no exponent
                ' and the denominator becomes 4EIβ with a cube on β.
                LINE1 = .MeasureString("ｆ ", FONTAP).Width

                LINE2 = .MeasureString("ｆ ＝ ", FONTAP).Width

                LINE3 = .MeasureString(" ４ＥＩβ ", FONTAP).Width

                LINE4 = .MeasureString(" １＋βｈ ", FONTAP).Width

                LINE5 = .MeasureString(" １＋βｈ1 ", FONTAP).Width

                .DrawString("１＋βｈ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 32)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 52, X5 + LINE2 + LINE5, Y5 + 52)

                .DrawString("ｆ ", FONTAP, Brushes.Black, X5, Y5 + 44)

                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)

                .DrawString("  Ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE5, Y5 + 44)

                .DrawString("４ＥＩβ", FONTAP, Brushes.Black, X5 + LINE2 + LINE5 / 2, Y5 + 56, stringFormat01)

                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE5 / 2 + LINE3 / 2 - 8, Y5 + 54)

                Y5 = Y5 + 56

                LINE3 = .MeasureString(" 4 ×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP).Width

                LINE4 = .MeasureString(" 1＋ " & PR(361) & "×" & PR(390) & " ", FONTAP).Width

                SIZE = .MeasureString(" 4 ×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP)

                ' Same widest-part rule as in the δ block, so the bar spans the longer of the
                ' substituted numerator and denominator.
                If SIZE.Width > .MeasureString("1＋" & PR(361) & "×" & PR(390) & " ", FONTAP).Width Then
                    LINE5 = .MeasureString("4 ×" & PR(210) & "×" & PR(404) & "×" & PR(361), FONTAP).Width
                Else
                    LINE5 = .MeasureString(" 1＋ " & PR(361) & "×" & PR(390) & " ", FONTAP).Width
                End If

                LINE6 = .MeasureString(" 1＋ " & PR(361) & "×" & PR(390) & " ", FONTAP).Width

                ' DAT1 is overwritten here with the f value in mm; the δ value formatted earlier
                ' is no longer needed.
                DAT1 = Format((C(63) * 1000), "###,##0.000000000")

                .DrawString("1＋" & PR(361) & "×" & PR(390), FONTAP, Brushes.Black, X5 + LINE2 + LINE5 / 2, Y5 + 32, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 52, X5 + LINE2 + LINE5, Y5 + 52)

                .DrawString("ｆ ", FONTAP, Brushes.Black, X5, Y5 + 44)

                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)

                .DrawString("　× " & PR(378), FONTAP, Brushes.Black, X5 + LINE2 + LINE5, Y5 + 44)

                .DrawString("4 ×" & PR(210) & "×" & PR(404) & "×" & PR(361), FONTAP, Brushes.Black, X5 + LINE2 + LINE5 / 2, Y5 + 56, stringFormat01)

                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE5 / 2 + LINE3 / 2 - 8, Y5 + 54)

                .DrawString("＝ " & PR(363) & " ｍ ＝ " & DAT1 & " mm", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 88)

                Y5 = Y5 + 120

                .DrawString("    　〈 杭頭傾斜角：α 〉", FONTAP, Brushes.Black, 116, Y5)

                ' In this branch the pile-head rotation is printed as the fixed text 0.000 rad; no
                ' stored value is read for it.
                .DrawString("α ＝　0.000　rad", FONTAP, Brushes.Black, X5, Y5 + 32)

                Y5 = Y5 + 32 * 2

                .DrawString("    　〈 地中部最大曲げモーメント位置：lm 〉", FONTAP, Brushes.Black, 116, Y5)

                ' lm is written as (1/β)·tan⁻¹(1/(βh)). LINE3 and LINE5 are the two fraction
                ' widths, LINE4 is the gap holding "tan-1", and LINE6 places the "-1" superscript
                ' right after "tan ".
                LINE1 = .MeasureString("lm ", FONTAP).Width

                LINE2 = .MeasureString("lm ＝ ", FONTAP).Width

                LINE3 = .MeasureString(" β ", FONTAP).Width

                LINE4 = .MeasureString(" tan-1 ", FONTAP).Width

                LINE5 = .MeasureString(" βｈ ", FONTAP).Width

                LINE6 = .MeasureString(" tan ", FONTAP).Width

                .DrawString("１", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)

                .DrawString("１", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 32, stringFormat01)

                ' This formula uses a tighter fraction: numerator at +32, bar at +48, main line at
                ' +40, denominator at +48.
                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3 + LINE4, Y5 + 48, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 48)

                .DrawString("lm ", FONTAP, Brushes.Black, X5, Y5 + 40)

                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)

                .DrawString("tan ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 40)

                .DrawString("-1", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 + LINE6, Y5 + 38)

                .DrawString("β", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)

                .DrawString("βｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 48, stringFormat01)

                ' The widths are remeasured for the substituted values. LINE1, LINE2 and LINE6
                ' keep their symbolic widths, since the labels and "tan " are unchanged.
                LINE3 = .MeasureString(" " & PR(361) & " ", FONTAP).Width
                LINE4 = .MeasureString(" tan-1 ", FONTAP).Width
                LINE5 = .MeasureString(" " & PR(361) & " × " & PR(390) & " ", FONTAP).Width

                ' Moving the cursor up 12 puts the substituted numerator at 68, the bars at 84 and
                ' the result at 116 below the heading, in place of the nominal offsets.
                Y5 = Y5 - 12

                .DrawString("1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 80, stringFormat01)

                .DrawString("1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 80, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 32 * 3, X5 + LINE2 + LINE3, Y5 + 32 * 3)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3 + LINE4, Y5 + 32 * 3, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 32 * 3)

                .DrawString("lm ", FONTAP, Brushes.Black, X5, Y5 + 88)

                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 88)

                .DrawString("tan ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 88)

                .DrawString("-1", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 + LINE6, Y5 + 86)

                .DrawString(PR(361), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32 * 3, stringFormat01)

                .DrawString(PR(361) & "×" & PR(390), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 32 * 3, stringFormat01)

                .DrawString("＝ " & PR(365) & " ｍ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32 * 4)

                ' The advance of 32·5 starts from the shifted cursor, so the next heading is 148
                ' below the lm heading.
                Y5 = Y5 + 32 * 5

                ' Mm is written as −H/(2β)·√(1+(βh)²)·exp(−βlm). LINE3 holds the minus sign's
                ' width, LINE4 the fraction, LINE5 the space reserved for the radical, and LINE7
                ' the full radicand with its square.
                .DrawString("    　〈 地中部最大曲げモーメント：Ｍm 〉", FONTAP, Brushes.Black, 116, Y5)

                LINE1 = .MeasureString("Ｍm ", FONTAP).Width

                LINE2 = .MeasureString("Ｍm ＝ ", FONTAP).Width

                LINE3 = .MeasureString(" － ", FONTAP).Width

                LINE4 = .MeasureString(" ２β ", FONTAP).Width

                LINE5 = .MeasureString("√ ", FONTAP).Width

                LINE6 = .MeasureString("１＋（βｈ） ", FONTAP).Width

                ' LINE7 serves two purposes: it sets where "exp(-βlm)" starts and how long the
                ' radical's overbar is.
                LINE7 = .MeasureString("√１＋（βｈ）2 ", FONTAP).Width

                .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 32, stringFormat01)

                .DrawString("Ｍm ", FONTAP, Brushes.Black, X5, Y5 + 40)

                .DrawString("＝ － ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3, Y5 + 48, X5 + LINE2 + LINE3 + LINE4, Y5 + 48)

                .DrawString("１＋（βｈ）", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 40)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 + 0, Y5 + 38)

                .DrawString("  exp(-βlm)", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE7 - 0, Y5 + 40)

                .DrawString("２β", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 48, stringFormat01)

                ' The radical is hand-drawn from three lines starting 8 right of the fraction. A
                ' short tick runs down to (X6+4, Y5+56), an upstroke runs to (X6+8, Y5+36), and an
                ' overbar runs from there to X6+LINE7.
                X6 = X5 + LINE2 + LINE3 + LINE4 + 8

                .DrawLine(Pens.Black, X6, Y5 + 53, X6 + 4, Y5 + 56)

                .DrawLine(Pens.Black, X6 + 4, Y5 + 56, X6 + 8, Y5 + 36)

                .DrawLine(Pens.Black, X6 + 8, Y5 + 36, X6 + LINE7, Y5 + 36)

                ' Only 48 is added before the substituted row, so it reuses the same offsets,
                ' including the radical geometry, with LINE1 to LINE3 still holding the symbolic
                ' widths.
                Y5 = Y5 + 48

                LINE4 = .MeasureString(" 2 × " & PR(361) & " ", FONTAP).Width

                LINE5 = .MeasureString("√ ", FONTAP).Width

                LINE6 = .MeasureString(" 1 ＋（ " & PR(361) & " × " & PR(390) & " ）", FONTAP).Width

                LINE7 = .MeasureString("√1 ＋（ " & PR(361) & " × " & PR(390) & " ）2 ", FONTAP).Width

                .DrawString(PR(378), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 32, stringFormat01)

                .DrawString("Ｍm ", FONTAP, Brushes.Black, X5, Y5 + 40)

                .DrawString("＝ － ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3, Y5 + 48, X5 + LINE2 + LINE3 + LINE4, Y5 + 48)

                .DrawString(" 1 ＋（ " & PR(361) & " × " & PR(390) & " ）", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 40)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 - 0, Y5 + 36)

                ' PR(365) inside the exponent is the same value printed as the lm result above, so
                ' the two sections stay consistent.
                .DrawString("  × exp（- " & PR(361) & " × " & PR(365) & " ）", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE7 - 0, Y5 + 40)

                .DrawString("2 × " & PR(361), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 48, stringFormat01)

                ' BSE10 is appended as the unit text, the same text used as the moment unit in the
                ' finite-length legend.
                .DrawString("＝ " & PR(366) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)

                X6 = X5 + LINE2 + LINE3 + LINE4 + 8

                .DrawLine(Pens.Black, X6, Y5 + 53, X6 + 4, Y5 + 56)

                .DrawLine(Pens.Black, X6 + 4, Y5 + 56, X6 + 8, Y5 + 36)

                .DrawLine(Pens.Black, X6 + 8, Y5 + 36, X6 + LINE7, Y5 + 36)

            Else

                ' Finite-length branch: two lines of explanation, then one line naming the
                ' pile-tip support condition.
                .DrawString("    　弾性床上のはりの理論に基づき有限長くいとして設計する。有限長くいは、くい先端の", FONTAP, Brushes.Black, 116, Y5 + 32)

                .DrawString("    　支持条件の影響をうけるため、設計くいの先端支持条件は下記の如くとする。", FONTAP, Brushes.Black, 116, Y5 + 52)

                ' D(201) values 1, 2 and 3 print free, hinged and fixed tip conditions. Any other
                ' value prints no condition line, but the cursor still advances by 116.
                Select Case D(201)
                    Case 1
                        .DrawString("       　くい先端の支持条件：自由 ", FONTAP, Brushes.Black, 116, Y5 + 84)
                    Case 2
                        .DrawString("       　くい先端の支持条件：ヒンジ ", FONTAP, Brushes.Black, 116, Y5 + 84)
                    Case 3
                        .DrawString("       　くい先端の支持条件：剛結 ", FONTAP, Brushes.Black, 116, Y5 + 84)
                End Select

                Y5 = Y5 + 116

                ' The constants block starts at 150, left of the X5 formula column at 188, which
                ' gives the long C1 to C4 rows more room.
                X6 = 150

                .DrawString("    　〈 有限長くいの積分定数：C1,C2,C3,C4 〉", FONTAP, Brushes.Black, 116, Y5)

                Select Case D(201)
                    Case 1

                        ' Superscripts are placed by measuring the row text up to where they
                        ' belong. "C1=H" ends where the star of H* goes. Longer prefixes, written
                        ' with "*" and "-2β" in place of the superscripts, end at each "e" whose
                        ' exponent follows.
                        LINE1 = .MeasureString("C1=H", FONTAP).Width

                        LINE2 = .MeasureString("C1=H*/Δ・[(1-sin2βl)e", FONTAP).Width

                        LINE3 = .MeasureString("C1=H*/Δ・[(1-sin2βl)e-2β-e", FONTAP).Width

                        LINE4 = .MeasureString("C1=H*/Δ・[(1-sin2βl)e-2β-e-4β]-βM*", FONTAP).Width

                        LINE5 = .MeasureString("C1=H*/Δ・[(1-sin2βl)e-2βl-e-4β]-βM* /Δ・[(cos2βl+sin2βl)e", FONTAP).Width

                        LINE6 = .MeasureString("C1=H*/Δ・[(1-sin2βl)e-2βl-e-4β]-βM* /Δ・[(cos2βl+sin2βl)e-2β-e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 28)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 28)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE3, Y5 + 28)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 28)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 28)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE6, Y5 + 28)

                        ' The base row is drawn after its superscripts. The runs of spaces after
                        ' each "e" and after "H" and "M" are the gaps the superscripts fill.
                        .DrawString("C1=H  /Δ・[(1-sin2βl)e        -e        ]-βM  /Δ・[(cos2βl+sin2βl)e        -e        ]", FONTAP, Brushes.Black, X6, Y5 + 32)

                        LINE1 = .MeasureString("C2=-H", FONTAP).Width

                        LINE2 = .MeasureString("C2=-H*/Δ・[(1-cos2βl)e", FONTAP).Width

                        LINE4 = .MeasureString("C2=-H*/Δ・[(1-cos2βl)e-2β]-βM", FONTAP).Width

                        LINE5 = .MeasureString("C2=-H*/Δ・[(1-cos2βl)e-2β]-βM*/Δ・[(2-cos2βl+sin2βl)e", FONTAP).Width

                        LINE6 = .MeasureString("C2=-H*/Δ・[(1-cos2βl)e-2β]-βM* /Δ・[(2-cos2βl+sin2βl)e-2β-e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 52)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 52)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 52)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 52)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE6, Y5 + 52)

                        .DrawString("C2=-H  /Δ・[(1-cos2βl)e        ]-βM  /Δ・[(2-cos2βl+sin2βl)e        -e        ]", FONTAP, Brushes.Black, X6, Y5 + 56)

                        LINE1 = .MeasureString("C3=H", FONTAP).Width

                        LINE2 = .MeasureString("C3=H*/Δ・[1-(1+sin2βl)e", FONTAP).Width

                        LINE4 = .MeasureString("C3=H*/Δ・[1-(1+sin2βl)e-2β]+βM", FONTAP).Width

                        LINE5 = .MeasureString("C3=H*/Δ・[1-(1+sin2βl)e-2β]+βM*/Δ・[1-(cos2βl-sin2βl)e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 76)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 76)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 76)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 76)

                        .DrawString("C3=H  /Δ・[1-(1+sin2βl)e        ]+βM  /Δ・[1-(cos2βl-sin2βl)e        ]", FONTAP, Brushes.Black, X6, Y5 + 80)

                        LINE1 = .MeasureString("C4=-H", FONTAP).Width

                        LINE2 = .MeasureString("C4=-H*/Δ・[(1-cos2βl)e", FONTAP).Width

                        LINE4 = .MeasureString("C4=-H*/Δ・[(1-cos2βl)e-2β]-βM", FONTAP).Width

                        LINE5 = .MeasureString("C4=-H*/Δ・[(1-cos2βl)e-2β]-βM*/Δ・[1-(2-cos2βl-sin2βl)e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 100)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 100)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 100)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 100)

                        .DrawString("C4=-H  /Δ・[(1-cos2βl)e        ]-βM  /Δ・[1-(2-cos2βl-sin2βl)e        ]", FONTAP, Brushes.Black, X6, Y5 + 104)

                        ' The Δ row uses the same method: the two prefixes end at the "e" terms,
                        ' which carry the -2βl and -4βl exponents.
                        LINE2 = .MeasureString("Δ=1-2(2-cos2βl)e", FONTAP).Width

                        LINE5 = .MeasureString("Δ=1-2(2-cos2βl)e-2β +e", FONTAP).Width

                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 124)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 124)

                        .DrawString("Δ=1-2(2-cos2βl)e        +e       ", FONTAP, Brushes.Black, X6, Y5 + 128)

                    ' The hinged-tip case uses the same row offsets and placement method as the
                    ' free-tip case; only the expressions differ.
                    Case 2

                        LINE1 = .MeasureString("C1=H", FONTAP).Width

                        LINE2 = .MeasureString("C1=H*/Δ・[-cos2βl・e", FONTAP).Width

                        LINE3 = .MeasureString("C1=H*/Δ・[-cos2βl・e-2β+e", FONTAP).Width

                        LINE4 = .MeasureString("C1=H*/Δ・[-cos2βl・e-2β+e-4β]+βM*", FONTAP).Width

                        LINE5 = .MeasureString("C1=H*/Δ・[-cos2βl・e-2βl+e-4β]+βM* /Δ・[(sin2βl-cos2βl)e", FONTAP).Width

                        LINE6 = .MeasureString("C1=H*/Δ・[-cos2βl・e-2βl+e-4β]+βM* /Δ・[(sin2βl-cos2βl)e-2β-e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 28)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 28)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE3, Y5 + 28)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 28)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 28)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE6, Y5 + 28)

                        .DrawString("C1=H  /Δ・[-cos2βl・e        +e        ]+βM  /Δ・[(sin2βl-cos2βl)e        -e        ]", FONTAP, Brushes.Black, X6, Y5 + 32)

                        LINE1 = .MeasureString("C2=-H", FONTAP).Width

                        LINE2 = .MeasureString("C2=-H*/Δ・[sin2βl・e", FONTAP).Width

                        LINE4 = .MeasureString("C2=-H*/Δ・[sin2βl・e-2β]-βM", FONTAP).Width

                        LINE5 = .MeasureString("C2=-H*/Δ・[sin2βl・e-2β]-βM*/Δ・[(cos2βl+sin2βl)e", FONTAP).Width

                        LINE6 = .MeasureString("C2=-H*/Δ・[sin2βl・e-2β]-βM* /Δ・[(cos2βl+sin2βl)e-2β+e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 52)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 52)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 52)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 52)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE6, Y5 + 52)

                        .DrawString("C2=-H  /Δ・[sin2βl・e        ]-βM  /Δ・[(cos2βl+sin2βl)e        +e        ]", FONTAP, Brushes.Black, X6, Y5 + 56)

                        LINE1 = .MeasureString("C3=H", FONTAP).Width

                        LINE2 = .MeasureString("C3=H*/Δ・[1-cos2βl・e", FONTAP).Width

                        LINE4 = .MeasureString("C3=H*/Δ・[1-cos2βl・e-2β]+βM", FONTAP).Width

                        LINE5 = .MeasureString("C3=H*/Δ・[1-cos2βl・e-2β]+βM*/Δ・[1+(cos2βl+sin2βl)e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 76)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 76)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 76)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 76)

                        .DrawString("C3=H  /Δ・[1-cos2βl・e        ]+βM  /Δ・[1+(cos2βl+sin2βl)e        ]", FONTAP, Brushes.Black, X6, Y5 + 80)

                        LINE1 = .MeasureString("C4=-H", FONTAP).Width

                        LINE2 = .MeasureString("C4=-H*/Δ・[sin2βl・e", FONTAP).Width

                        LINE4 = .MeasureString("C4=-H*/Δ・[sin2βl・e-2β]-βM", FONTAP).Width

                        LINE5 = .MeasureString("C4=-H*/Δ・[sin2βl・e-2β]-βM*/Δ・[1+(cos2βl-sin2βl)e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 100)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 100)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 100)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 100)

                        .DrawString("C4=-H  /Δ・[sin2βl・e        ]-βM  /Δ・[1+(cos2βl-sin2βl)e        ]", FONTAP, Brushes.Black, X6, Y5 + 104)
                        'δ=1-2sin2βl・e-2β -e 
                        LINE2 = .MeasureString("Δ=1-2sin2βl・e", FONTAP).Width

                        LINE5 = .MeasureString("Δ=1-2sin2βl・e-2β -e", FONTAP).Width

                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 124)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 124)

                        .DrawString("Δ=1-2sin2βl・e        -e       ", FONTAP, Brushes.Black, X6, Y5 + 128)

                    ' The fixed-tip case again uses the same layout. Its C1 and C2 lines begin
                    ' with "-H" and "H" instead of the free case's "H" and "-H".
                    Case 3

                        LINE1 = .MeasureString("C1=-H", FONTAP).Width

                        LINE2 = .MeasureString("C1=-H*/Δ・[(1+sin2βl)e", FONTAP).Width

                        LINE3 = .MeasureString("C1=-H*/Δ・[(1+sin2βl)e-2β+e", FONTAP).Width

                        LINE4 = .MeasureString("C1=-H*/Δ・[(1+sin2βl)e-2β+e-4β]-βM*", FONTAP).Width

                        LINE5 = .MeasureString("C1=-H*/Δ・[(1+sin2βl)e-2βl+e-4β]-βM* /Δ・[(cos2βl+sin2βl)e", FONTAP).Width

                        LINE6 = .MeasureString("C1=-H*/Δ・[(1+sin2βl)e-2βl+e-4β]-βM* /Δ・[(cos2βl+sin2βl)e-2β-e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 28)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 28)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE3, Y5 + 28)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 28)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 28)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE6, Y5 + 28)

                        .DrawString("C1=-H  /Δ・[(1+sin2βl)e        +e        ]-βM  /Δ・[(cos2βl+sin2βl)e        -e        ]", FONTAP, Brushes.Black, X6, Y5 + 32)

                        LINE1 = .MeasureString("C2=H", FONTAP).Width

                        LINE2 = .MeasureString("C2=H*/Δ・[(1+cos2βl)e", FONTAP).Width

                        LINE4 = .MeasureString("C2=H*/Δ・[(1+cos2βl)e-2β]+βM", FONTAP).Width

                        LINE5 = .MeasureString("C2=H*/Δ・[(1+cos2βl)e-2β]+βM*/Δ・[(2+cos2βl-sin2βl)e", FONTAP).Width

                        LINE6 = .MeasureString("C2=H*/Δ・[(1+cos2βl)e-2β]+βM* /Δ・[(2+cos2βl-sin2βl)e-2β+e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 52)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 52)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 52)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 52)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE6, Y5 + 52)

                        .DrawString("C2=H  /Δ・[(1+cos2βl)e        ]+βM  /Δ・[(2+cos2βl-sin2βl)e        +e        ]", FONTAP, Brushes.Black, X6, Y5 + 56)

                        LINE1 = .MeasureString("C3=H", FONTAP).Width

                        LINE2 = .MeasureString("C3=H*/Δ・[1+(1-sin2βl)e", FONTAP).Width

                        LINE4 = .MeasureString("C3=H*/Δ・[1+(1-sin2βl)e-2β]+βM", FONTAP).Width

                        LINE5 = .MeasureString("C3=H*/Δ・[1+(1-sin2βl)e-2β]+βM*/Δ・[1-(cos2βl-sin2βl)e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 76)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 76)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 76)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 76)

                        .DrawString("C3=H  /Δ・[1+(1-sin2βl)e        ]+βM  /Δ・[1-(cos2βl-sin2βl)e        ]", FONTAP, Brushes.Black, X6, Y5 + 80)

                        LINE1 = .MeasureString("C4=H", FONTAP).Width

                        LINE2 = .MeasureString("C4=H*/Δ・[(1+cos2βl)e", FONTAP).Width

                        LINE4 = .MeasureString("C4=H*/Δ・[(1+cos2βl)e-2β]-βM", FONTAP).Width

                        LINE5 = .MeasureString("C4=H*/Δ・[(1+cos2βl)e-2β]-βM*/Δ・[1+(2+cos2βl+sin2βl)e", FONTAP).Width

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1, Y5 + 100)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 100)

                        .DrawString("*", FONTMP, Brushes.Black, X6 + LINE4, Y5 + 100)
                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 100)

                        .DrawString("C4=H  /Δ・[(1+cos2βl)e        ]-βM  /Δ・[1+(2+cos2βl+sin2βl)e        ]", FONTAP, Brushes.Black, X6, Y5 + 104)

                        LINE2 = .MeasureString("Δ=1+2(2+cos2βl)e", FONTAP).Width

                        LINE5 = .MeasureString("Δ=1+2(2+cos2βl)e-2β +e", FONTAP).Width

                        .DrawString("-2βl", FONTMP, Brushes.Black, X6 + LINE2, Y5 + 124)
                        .DrawString("-4βl", FONTMP, Brushes.Black, X6 + LINE5, Y5 + 124)

                        .DrawString("Δ=1+2(2+cos2βl)e        +e       ", FONTAP, Brushes.Black, X6, Y5 + 128)

                End Select

                ' The definitions H* = H and M* = Mt + Hh are shared by all tip cases. The stars
                ' are pulled 4 left so they sit over the end of each H and M.
                LINE1 = .MeasureString("Ｈ", FONTAP).Width

                LINE2 = .MeasureString("Ｈ ＝Ｈ、 Ｍ", FONTAP).Width

                .DrawString("*", FONTMP, Brushes.Black, X6 + LINE1 - 4, Y5 + 144)
                .DrawString("*", FONTMP, Brushes.Black, X6 + LINE2 - 4, Y5 + 144)

                .DrawString("Ｈ ＝Ｈ、 Ｍ ＝Ｍt＋Ｈｈ", FONTAP, Brushes.Black, X6, Y5 + 148)

                ' Legend rows are spaced 20 apart. Symbols are drawn at X5+55 with stringFormat02
                ' and descriptions from X5+58, with BSE1 and BSE10 supplying the unit text in
                ' parentheses.
                .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 180)

                .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
                .DrawString("：杭軸直角方向力（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)

                .DrawString("Ｍt", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
                .DrawString("：杭頭の外力としてのモーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)

                .DrawString(" ＊杭頭が回転しないものとしての杭頭拘束モーメントをＭtとして与える。", FONTAP, Brushes.Black, X5 + 58, Y5 + 220)

                .DrawString("ｈ", FONTAP, Brushes.Black, X5 + 55, Y5 + 240, stringFormat02)
                .DrawString("：杭の突出長（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 240)

                ' Advances past the constants, definitions and legend (the last legend row is at
                ' +240) to start the displacement formulas.
                Y5 = Y5 + 272

                ' δ is written as f + αh − Mt/(2EI)·h² − H/(6EI)·h³. The offsets are running sums
                ' of the measured widths: label, leading text, first fraction, "ｈ", minus sign,
                ' then second fraction.
                .DrawString("    　〈 杭頭変位 ：δ〉", FONTAP, Brushes.Black, 116, Y5)

                LINE1 = .MeasureString("δ ", FONTAP).Width

                LINE2 = .MeasureString("δ ＝ ", FONTAP).Width

                ' The single width LINE3 is used as the bar length for both the 2EI and the 6EI
                ' fractions, which therefore line up to the same size.
                LINE3 = .MeasureString(" ２ＥＩ ", FONTAP).Width

                LINE4 = .MeasureString("＝ ｆ＋αｈ － ", FONTAP).Width

                LINE5 = .MeasureString(" ｈ", FONTAP).Width

                LINE6 = .MeasureString(" － ", FONTAP).Width

                .DrawString("Ｍt", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 / 2, Y5 + 32, stringFormat01)

                .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 + LINE5 + LINE6 + LINE3 / 2, Y5 + 32, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE1 + LINE4, Y5 + 48, X5 + LINE1 + LINE4 + LINE3, Y5 + 48)

                .DrawLine(Pens.Black, X5 + LINE1 + LINE4 + LINE3 + LINE5 + LINE6, Y5 + 48, X5 + LINE1 + LINE4 + LINE3 + LINE5 + LINE6 + LINE3, Y5 + 48)

                .DrawString("δ ", FONTAP, Brushes.Black, X5, Y5 + 40)

                .DrawString("＝ ｆ＋αｈ － ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)

                .DrawString("ｈ   － ", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3, Y5 + 40)

                .DrawString("ｈ", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 + LINE5 + LINE6 + LINE3, Y5 + 40)

                .DrawString("２ＥＩ", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 / 2, Y5 + 48, stringFormat01)

                .DrawString("６ＥＩ", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 + LINE5 + LINE6 + LINE3 / 2, Y5 + 48, stringFormat01)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 + LINE5 - 4, Y5 + 38)

                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE4 + LINE3 + LINE5 + LINE6 + LINE3 + LINE5 - 4, Y5 + 38)

                ' LINE2 now holds the width of "＝ " for the substituted rows. The first row is at
                ' Y5+76 and ends with h²; the second row, at Y5+112, starts with the minus sign
                ' whose width is LINE8 and ends with h³.
                LINE2 = .MeasureString("＝ ", FONTAP).Width

                LINE3 = .MeasureString(PR(363) & "＋" & PR(364) & "×" & PR(390) & "－", FONTAP).Width
                LINE4 = .MeasureString(" 2 ×" & PR(210) & "×" & PR(404) & "", FONTAP).Width
                LINE5 = .MeasureString(" 6 ×" & PR(210) & "×" & PR(404) & "", FONTAP).Width
                LINE6 = .MeasureString("×" & PR(390) & "   －", FONTAP).Width
                LINE7 = .MeasureString("×" & PR(390) & "", FONTAP).Width
                LINE8 = .MeasureString("－", FONTAP).Width

                ' PR(377) sits where Mt is in the symbolic row. PR(363) and PR(364) sit where f
                ' and α are, and are the same values printed as the f and α results below.
                .DrawString(PR(377), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 68, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 84, X5 + LINE1 + LINE2 + LINE3 + LINE4, Y5 + 84)

                .DrawString("＝ " & PR(363) & "＋" & PR(364) & "×" & PR(390) & "－", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)

                .DrawString("×" & PR(390), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4, Y5 + 76)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE7, Y5 + 74)

                .DrawString("2×" & PR(210) & "×" & PR(404), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 84, stringFormat01)

                ' DAT1 is set here because the finite branch never runs the semi-infinite block
                ' that assigned it.
                DAT1 = Format((C(62) * 1000), "###,##0.000000000")

                .DrawString(PR(378), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE8 + LINE5 / 2, Y5 + 104, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE1 + LINE2 + LINE8, Y5 + 120, X5 + LINE1 + LINE2 + LINE8 + LINE5, Y5 + 120)

                .DrawString("－", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 112)

                .DrawString("×" & PR(390), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE8 + LINE5, Y5 + 112)

                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE8 + LINE5 + LINE7, Y5 + 110)

                .DrawString("6×" & PR(210) & "×" & PR(404), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE8 + LINE5 / 2, Y5 + 120, stringFormat01)

                ' The result row is at +152, and the block then advances 184 to the f heading.
                .DrawString("＝ " & PR(362) & " ｍ ＝ " & DAT1 & " mm", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 152)

                Y5 = Y5 + 184

                .DrawString("    　〈 地表面変位：ｆ 〉", FONTAP, Brushes.Black, 116, Y5)

                LINE1 = .MeasureString("ｆ ", FONTAP).Width

                LINE2 = .MeasureString("ｆ ＝ ", FONTAP).Width

                ' f is written as (C1+C3)/(2EIβ²). The trailing "1" in the measured text keeps
                ' room for the square drawn 8 left of the fraction's end.
                LINE3 = .MeasureString(" ２ＥＩβ1 ", FONTAP).Width

                .DrawString("１", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 52, X5 + LINE2 + LINE3, Y5 + 52)

                .DrawString("ｆ ", FONTAP, Brushes.Black, X5, Y5 + 44)

                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)

                .DrawString("（Ｃ1＋Ｃ3）", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 44)

                .DrawString("２ＥＩβ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 56, stringFormat01)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 - 8, Y5 + 54)

                DAT1 = Format((C(63) * 1000), "###,##0.000000000")

                ' The fraction width is remeasured for the substituted denominator. Its square is
                ' placed 12 left of that end, just above the denominator line at +98.
                LINE3 = .MeasureString(" 2 ×" & PR(210) & "×" & PR(404) & "×" & PR(361), FONTAP).Width

                .DrawString("1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 74, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 94, X5 + LINE2 + LINE3, Y5 + 94)

                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 86)

                ' PR(381) and PR(383) take the places of C1 and C3 from the symbolic row.
                .DrawString(" ×（ " & PR(381) & " ＋ " & PR(383) & "）", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 86)

                .DrawString(" 2 ×" & PR(210) & "×" & PR(404) & "×" & PR(361), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 98, stringFormat01)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 - 12, Y5 + 32 * 3)

                .DrawString("＝ " & PR(363) & " ｍ ＝ " & DAT1 & " mm", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 130)

                ' Advances past the result row at +130 to the α heading.
                Y5 = Y5 + 162

                ' α is written as (−C1−C2+C3−C4)/(2EIβ²) + Mt/EI·h + H/(2EI)·h². The positions are
                ' running sums: LINE3 for the first fraction, LINE4 for the bracket text, LINE5
                ' for Mt/EI, LINE7 for "ｈ", LINE8 for "＋", and LINE6 for H/(2EI).
                .DrawString("    　〈 杭頭傾斜角：α 〉", FONTAP, Brushes.Black, 116, Y5)

                LINE1 = .MeasureString("α ", FONTAP).Width

                LINE2 = .MeasureString("α ＝ ", FONTAP).Width

                LINE3 = .MeasureString(" ２ＥＩβ1 ", FONTAP).Width

                LINE4 = .MeasureString("（－Ｃ1－Ｃ2＋Ｃ3－Ｃ4）＋ ", FONTAP).Width

                LINE5 = .MeasureString(" Ｍt ", FONTAP).Width

                LINE6 = .MeasureString(" ２ＥＩ ", FONTAP).Width

                LINE7 = .MeasureString(" ｈ", FONTAP).Width

                LINE8 = .MeasureString("＋ ", FONTAP).Width

                .DrawString("１", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)

                .DrawString("Ｍt", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 32, stringFormat01)

                .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE7 + LINE8 + LINE6 / 2, Y5 + 32, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 52, X5 + LINE2 + LINE3, Y5 + 52)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3 + LINE4, Y5 + 52, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 52)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE7 + LINE8, Y5 + 52, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE7 + LINE8 + LINE6, Y5 + 52)

                .DrawString("α ", FONTAP, Brushes.Black, X5, Y5 + 44)

                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)

                .DrawString("（－Ｃ1－Ｃ2＋Ｃ3－Ｃ4）＋", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 44)

                .DrawString("ｈ ＋", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 44)

                .DrawString("ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE7 + LINE8 + LINE6, Y5 + 44)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE7 + LINE8 + LINE6 + LINE7 - 8, Y5 + 42)

                .DrawString("２ＥＩβ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 56, stringFormat01)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 - 8, Y5 + 54)

                .DrawString("ＥＩ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 56, stringFormat01)

                .DrawString("２ＥＩ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE7 + LINE8 + LINE6 / 2, Y5 + 56, stringFormat01)

                ' All widths are remeasured for the substituted rows. LINE5 and LINE6 become the
                ' bar lengths of the Mt and H fractions on the continuation rows that follow.
                LINE3 = .MeasureString(" 2×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP).Width

                ' PR(381) to PR(384) take the places of C1 to C4, with the same signs as the
                ' symbolic bracket.
                LINE4 = .MeasureString("×(－" & PR(381) & "－" & PR(382) & "＋" & PR(383) & "－" & PR(384) & ")", FONTAP).Width

                LINE5 = .MeasureString(" " & PR(210) & "×" & PR(404) & " ", FONTAP).Width

                LINE6 = .MeasureString(" 2×" & PR(210) & "×" & PR(404) & " ", FONTAP).Width

                LINE7 = .MeasureString("×" & PR(390) & " ", FONTAP).Width

                LINE8 = .MeasureString("×" & PR(390) & "＋", FONTAP).Width

                .DrawString("1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 74, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2, Y5 + 94, X5 + LINE2 + LINE3, Y5 + 94)

                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 86)

                .DrawString("×(－" & PR(381) & "－" & PR(382) & "＋" & PR(383) & "－" & PR(384) & ")", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 86)

                .DrawString(" 2 ×" & PR(210) & "×" & PR(404) & "×" & PR(361) & " ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 98, stringFormat01)

                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 - 12, Y5 + 32 * 3)

                ' LINE3 is reassigned to the width of "＋ " so that each continuation row starts
                ' with a plus sign and its fraction is indented by that width.
                LINE3 = .MeasureString("＋ ", FONTAP).Width

                ' The Mt term goes on its own row at Y5+130, with PR(377) over the EI product and
                ' followed by ×h.
                .DrawString(PR(377), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE5 / 2, Y5 + 122, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3, Y5 + 138, X5 + LINE2 + LINE3 + LINE5, Y5 + 138)

                .DrawString("＋ ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 130)

                .DrawString("×" & PR(390), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE5, Y5 + 130)

                .DrawString(" " & PR(210) & "×" & PR(404) & " ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE5 / 2, Y5 + 138, stringFormat01)

                ' Shifting the cursor by 36 lets the H term row reuse the Mt row's offsets, 36
                ' units lower.
                Y5 = Y5 + 36

                .DrawString(PR(378), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE6 / 2, Y5 + 122, stringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2 + LINE3, Y5 + 138, X5 + LINE2 + LINE3 + LINE6, Y5 + 138)

                .DrawString("＋ ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 130)

                .DrawString("×" & PR(390), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE6, Y5 + 130)

                ' The square on h is drawn at 128 (32·4), two units above its row baseline at 130.
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 + LINE6 + LINE7, Y5 + 32 * 4)

                .DrawString(" 2 ×" & PR(210) & "×" & PR(404) & " ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE6 / 2, Y5 + 138, stringFormat01)

                ' The α result row is measured from the shifted cursor, so it lands 206 below the
                ' α heading. PR(364) is printed in rad.
                .DrawString("＝ " & PR(364) & " rad", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 170)
            End If
        End With

    End Sub

End Class
