' Prints one page of design conditions: a print-page handler draws the common page frame, a
' schematic figure with its caption, then a four-column table (item, symbol, unit, value) whose
' rows depend on the structure type held in D(0). Values come from the shared array PR, with a
' separate block of indices for each of the three types, and the unit strings BSE2 and BSE13 get a
' small exponent drawn beside them. Layout is driven by a vertical cursor J that is set before
' VIEW1 is called, and every row is placed from a fixed 24-unit row pitch. The counter PNO is
' advanced before the frame routines run, and because e.HasMorePages is never set, the print job
' ends after this one page.
Partial Public Class GOPRI

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once for each page the printing system requests from PrintDocument23; since
    ''' e.HasMorePages keeps its default of False, a single call produces the whole printout.
    ''' </summary>
    Private Sub PrintDocument23_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument23.PrintPage

        ' PNO is a form-level counter and is increased before any drawing, so it already holds
        ' this page's count when the frame routines run. Printing again continues from the last
        ' value unless PNO is reset elsewhere.
        PNO = PNO + 1
        ' The frame routines receive only the page's Graphics object and run before any body
        ' content, so the body is drawn over whatever they produce.
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics)

        ' Inside the With block each leading-dot call targets e.Graphics; the five frame routines
        ' are called once more here, before the body is drawn.
        With e.Graphics
            Call PrintArea(e.Graphics)
            Call GridLine(e.Graphics)
            Call DateTime(e.Graphics)
            Call PageNomber(e.Graphics)
            Call PageFootor(e.Graphics)
            ' BPNON is converted with Str, which puts a leading space before non-negative numbers.
            ' It is drawn at the fixed point x 20, y 1100 in page units.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            ' J is the vertical cursor for the page body. It is set to 110 just before VIEW1 is
            ' called, and everything below is placed from the value J holds after VIEW1 returns.
            J = 110
            Call VIEW1(e.Graphics)
            ' The figure caption sits 216 units below J and is anchored at x 380 with
            ' stringFormat01; with J still 110 that is y 326.
            .DrawString("図－2.1.1　模　式　図", FONTAP, Brushes.Black, 380, J + 216, stringFormat01)
            ' Moves the cursor past the figure and caption to the table's top rule: 110 + 264 =
            ' 374 when VIEW1 leaves J unchanged.
            J = J + 264

            ' J1 is the table's bottom rule, chosen so the grid has one 24-unit band per printed
            ' row. Type 1 has a header plus rows 11 to 23, which is 14 bands and 14 × 24 = 336.
            ' Types 2 and 3 have a header plus rows 11 to 28, which is 19 bands and 456. Any D(0)
            ' other than 1 or 2 gets the 456 height, so a value outside 1 to 3 still prints an
            ' empty grid of that size.
            If D(0) = 1 Then
                J1 = J + 336
            ElseIf D(0) = 2 Then
                J1 = J + 456
            Else
                J1 = J + 456
            End If
            ' Column x positions of the table: 132 is the left border, 460, 508 and 572 separate
            ' the item, symbol, unit and value columns, and 700 is the right border. VIEWX(2) is
            ' assigned, but no line or text in this handler uses it, so the item column runs from
            ' 132 to 460.
            VIEWX(1) = 132
            VIEWX(2) = 196
            VIEWX(3) = 460
            VIEWX(4) = 508
            VIEWX(5) = 572
            VIEWX(6) = 700
            For I = J To J1 Step 24
                .DrawLine(Pens.Black, VIEWX(1), I, VIEWX(6), I)
            Next I
            ' The left border is drawn on its own because the column loop below starts at index 3
            ' and skips VIEWX(2).
            .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J1)
            For I = 3 To 6
                .DrawLine(Pens.Black, VIEWX(I), J, VIEWX(I), J1)
            Next

            ' Header text goes 4 units below the table's top rule, inside the first band.
            Y5 = J + 4

            ' Y2 is the row pitch of the text and must match the Step 24 of the grid loop; with
            ' any other value the rows drift out of their bands.
            Y2 = 24
            ' Each header cell is anchored at its column's midpoint with stringFormat01. For
            ' example, the item header sits at (132 + 460) / 2 = 296 and the value header at (572
            ' + 700) / 2 = 636.
            .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(3)) / 2, Y5, stringFormat01)
            .DrawString("記号", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5, stringFormat01)
            .DrawString("単位", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5, stringFormat01)
            .DrawString("数　 　 値", FONTAP, Brushes.Black, (VIEWX(5) + VIEWX(6)) / 2, Y5, stringFormat01)

            ' Rebases Y5 so that row number k prints at Y5 + Y2 × k = J + 4 + 24 × (k − 10). The
            ' first data row, k = 11, lands at J + 28, which is 4 units inside the second band
            ' (402 when J = 374). Row numbers therefore start at 11 in every case, and the last
            ' row number must agree with J1.
            Y5 = J + 4 - Y2 * 10
            ' Each structure type prints its own list of conditions, and every row follows one
            ' pattern. The name starts at x 140 (8 inside the left border), the symbol is anchored
            ' at 484 and the unit at 540 with stringFormat01, and the PR value is anchored at x
            ' 692 with stringFormat02.
            Select Case D(0)
                ' Type 1 shows PR(113) to PR(125) in rows 11 to 23. The indices are not in row
                ' order, so each index must move together with its label when rows are rearranged.
                Case 1
                    ' Labels are drawn without a StringFormat, so they use the default layout
                    ' starting at their x position.
                    .DrawString("のり長", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 11)
                    .DrawString("ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 11, stringFormat01)
                    ' PR entries are drawn as stored. This handler applies no number formatting,
                    ' so any rounding or padding must already be in the string.
                    .DrawString(PR(113), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 11, stringFormat02)
                    .DrawString("のり勾配", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 12)

                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    ' The slope value is printed as a ratio by joining a fixed "1：" prefix to the
                    ' PR text.
                    .DrawString("1：" & PR(114), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)
                    .DrawString("壁体土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 13)
                    .DrawString("γ1", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    ' LINE1 is the x offset for an exponent beside a unit string: half of BSE2's
                    ' measured width in FONTAP, minus 4. BSE2 is anchored at the unit column's
                    ' midpoint, so this offset reaches toward its right end. The exponent is drawn
                    ' there in FONTMP, 4 units above the row's text. LINE1 is measured once per
                    ' case, on the first row that needs it, and the later exponent rows of that
                    ' case reuse it.
                    LINE1 = (.MeasureString(BSE2, FONTAP).Width / 2) - 4
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 13 - 4)
                    .DrawString(PR(115), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)
                    .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 14)
                    .DrawString("γ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)

                    ' No new measurement is needed here because the same BSE2 string in the same
                    ' font is drawn on this row.
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 14 - 4)
                    .DrawString(PR(116), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
                    .DrawString("背面土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 15)

                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString(PR(117), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 15, stringFormat02)
                    .DrawString("背面土の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 16)
                    .DrawString("Ｃ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 16, stringFormat01)

                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 16 - 4)
                    .DrawString(PR(118), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 16, stringFormat02)
                    .DrawString("背面盛土傾斜角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 17)
                    .DrawString("β", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString(PR(119), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 17, stringFormat02)
                    .DrawString("背面盛土の法尻位置", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 18)
                    .DrawString("Ｗ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString("m", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 18, stringFormat01)
                    ' Row 18 prints PR(122) while row 19 prints PR(120) and row 23 prints PR(121):
                    ' the value indices follow how PR is laid out, not the row order.
                    .DrawString(PR(122), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 18, stringFormat02)
                    .DrawString("背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 19)
                    .DrawString("δ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString(PR(120), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 19, stringFormat02)
                    .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 20)
                    .DrawString("ｑ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 20 - 4)
                    .DrawString(PR(123), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 20, stringFormat02)
                    ' The friction-coefficient row draws nothing in the unit column, so that cell
                    ' stays blank.
                    .DrawString("基礎地盤と底面の摩擦係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 21)
                    .DrawString("f", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString(PR(124), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 21, stringFormat02)
                    .DrawString("基礎地盤の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 22)
                    .DrawString("Ｃφ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 22 - 4)
                    .DrawString(PR(125), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 22, stringFormat02)
                    .DrawString("基礎地盤の地耐力（常時）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 23)
                    .DrawString("Ｑa", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 23 - 4)
                    .DrawString(PR(121), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 23, stringFormat02)
                ' Type 2 prints 18 rows, 11 to 28, from PR(145) to PR(164). Row 28 lands at J + 4
                ' + 24 × 18 = J + 436, inside the last band that ends at J1 = J + 456.
                Case 2
                    .DrawString("枠の高さ", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 11)
                    .DrawString("Ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString(PR(145), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 11, stringFormat02)
                    .DrawString("枠の奥行き", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 12)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString(PR(146), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)
                    .DrawString("枠の幅", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 13)
                    .DrawString("Ｂ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString(PR(163), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)
                    .DrawString("下部貫木の下端よりの位置（底面よりの高さ）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 14)
                    .DrawString("ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(PR(161), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
                    .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 15)
                    .DrawString("γ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 15, stringFormat01)
                    ' LINE1 is measured again in this branch before its first exponent, because
                    ' the Select branches are exclusive and the type 1 measurement is never taken
                    ' on this path.
                    LINE1 = (.MeasureString(BSE2, FONTAP).Width / 2) - 4
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 15 - 4)
                    .DrawString(PR(147), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 15, stringFormat02)
                    .DrawString("背面土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 16)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString(PR(148), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 16, stringFormat02)
                    .DrawString("背面土の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 17)

                    .DrawString("Ｃ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 17 - 4)
                    .DrawString(PR(149), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 17, stringFormat02)
                    .DrawString("背面盛土傾斜角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 18)
                    .DrawString("β", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 18, stringFormat01)


                    .DrawString(PR(150), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 18, stringFormat02)
                    .DrawString("背面盛土の法尻位置", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 19)
                    .DrawString("Ｗ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString("m", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString(PR(155), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 19, stringFormat02)
                    .DrawString("背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 20)

                    .DrawString("δ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString(PR(151), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 20, stringFormat02)
                    .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 21)

                    .DrawString("ｑ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 21 - 4)
                    .DrawString(PR(156), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 21, stringFormat02)
                    ' The γ1 symbol also appears in type 1 at row 13, but there it is paired with
                    ' PR(115); in this case the row prints PR(152).
                    .DrawString("中詰土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 22)
                    .DrawString("γ1", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 22 - 4)
                    .DrawString(PR(152), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 22, stringFormat02)
                    .DrawString("中詰土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 23)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString(PR(153), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 23, stringFormat02)
                    ' Rows with a dimensionless coefficient (Ks here, f below) print no unit and
                    ' no exponent.
                    .DrawString("中詰土静止土圧係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 24)
                    .DrawString("Ks", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 24, stringFormat01)
                    .DrawString(PR(162), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 24, stringFormat02)
                    .DrawString("基礎地盤と底面の摩擦係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 25)
                    .DrawString("f", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 25, stringFormat01)
                    .DrawString(PR(157), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 25, stringFormat02)
                    .DrawString("基礎地盤の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 26)
                    .DrawString("Ｃφ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 26 - 4)
                    .DrawString(PR(164), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 26, stringFormat02)
                    .DrawString("基礎地盤の地耐力（常時）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 27)
                    .DrawString("Qa", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 27 - 4)
                    .DrawString(PR(154), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 27, stringFormat02)
                    ' Row 28 is the last row of this case and fills the final band, which ends at
                    ' J1.
                    .DrawString("立成木断面計算支間長", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 28)
                    .DrawString("Ls", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 28, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 28, stringFormat01)
                    .DrawString(PR(158), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 28, stringFormat02)
                ' Type 3 uses the same 18-row height as type 2 and repeats many of its soil rows.
                ' Its values come from PR(186) to PR(205), and rows 11 to 14 hold its own
                ' dimensions.
                Case 3
                    .DrawString("擁壁の高さ", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 11)
                    .DrawString("Ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString(PR(186), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 11, stringFormat02)
                    .DrawString("擁壁の堤底幅", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 12)
                    .DrawString("Ｂ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString(PR(187), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)
                    .DrawString("擁壁の天端幅", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 13)
                    .DrawString("Ｔ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString(PR(188), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)
                    .DrawString("杭間隔", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 14)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(PR(189), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
                    .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 15)
                    .DrawString("γ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 15, stringFormat01)
                    ' Measured here for the same reason as in type 2, since this path draws no
                    ' exponent before this row.
                    LINE1 = (.MeasureString(BSE2, FONTAP).Width / 2) - 4
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 15 - 4)
                    .DrawString(PR(190), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 15, stringFormat02)
                    .DrawString("背面土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 16)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString(PR(191), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 16, stringFormat02)
                    .DrawString("背面土の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 17)

                    .DrawString("Ｃ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 17 - 4)
                    .DrawString(PR(192), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 17, stringFormat02)
                    .DrawString("背面盛土傾斜角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 18)
                    .DrawString("β", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 18, stringFormat01)

                    .DrawString(PR(193), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 18, stringFormat02)
                    .DrawString("背面盛土の法尻位置", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 19)
                    .DrawString("Ｗ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString("m", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString(PR(198), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 19, stringFormat02)
                    .DrawString("背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 20)

                    .DrawString("δ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString(PR(194), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 20, stringFormat02)
                    .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 21)

                    .DrawString("ｑ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 21 - 4)
                    .DrawString(PR(199), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 21, stringFormat02)
                    .DrawString("中詰土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 22)

                    .DrawString("γ1", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 22 - 4)
                    .DrawString(PR(195), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 22, stringFormat02)
                    .DrawString("中詰土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 23)

                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString(PR(196), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 23, stringFormat02)

                    .DrawString("中詰土静止土圧係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 24)
                    .DrawString("Ks", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 24, stringFormat01)
                    ' The Ks value is PR(201) while the next row uses PR(200); again the indices
                    ' follow PR's layout rather than the row order.
                    .DrawString(PR(201), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 24, stringFormat02)

                    .DrawString("基礎地盤と底面の摩擦係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 25)
                    .DrawString("f", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 25, stringFormat01)
                    .DrawString(PR(200), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 25, stringFormat02)
                    .DrawString("基礎地盤の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 26)
                    .DrawString("Ｃφ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 26 - 4)
                    .DrawString(PR(205), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 26, stringFormat02)

                    .DrawString("基礎地盤の地耐力（常時）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 27)
                    .DrawString("Ｑa", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 27 - 4)
                    .DrawString(PR(197), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 27, stringFormat02)
                    .DrawString("横方向地盤反力係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 28)
                    .DrawString("Ｋ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 28, stringFormat01)
                    ' The last row uses the BSE13 unit string instead of BSE2, still anchored at
                    ' the unit column's midpoint.
                    .DrawString(BSE13, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 28, stringFormat01)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 28 - 4)
                    .DrawString(PR(203), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 28, stringFormat02)
            End Select

        End With

    End Sub

End Class
