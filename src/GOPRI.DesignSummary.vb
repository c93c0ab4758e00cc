' Prints a one-page design-calculation summary for one of three timber retaining structures, with
' the layout chosen by D(0). The PrintPage handler resets the page number, fixes alignments and
' fonts, and derives the frame geometry from the page margins. It then calls the frame, grid,
' date, page-number and footer helpers before drawing any content. Next it draws the title block
' and design notes, calls VIEW1, and builds a four-column table (item, symbol, unit, value). The
' table's row boundaries J through J9 are chained from the running y coordinate J. Each member
' group gets its name line after WOODNO is set and Wood is called, and its values are PR entries
' drawn right-aligned.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' The page number goes back to 1 on every PrintPage call, and this handler never sets
        ' e.HasMorePages, so the job ends after this one page.
        PNO = 1                                                 '頁NO初期化

        ' Alignment 01 centres text on its x (headers, symbols, units, captions), 02 right-aligns
        ' so values end at their x, and 03 is left alignment.
        stringFormat01.Alignment = StringAlignment.Center
        stringFormat02.Alignment = StringAlignment.Far
        stringFormat03.Alignment = StringAlignment.Near

        ' The fonts chosen in the four font dialogs are copied into shared fields before the
        ' helper calls, so those calls run after the fields hold this print's choice.
        FONTST = FontDialog1.Font
        FONTA = FontDialogA.Font
        FONTB = FontDialogB.Font
        FONTC = FontDialogC.Font

        ' These fonts are fixed for the page: 11 pt body text, 14 pt for the title, and 9 pt for
        ' the small superscript beside a unit in case 3.
        FONTAP = New Font("MS UI Gothic", 11, FontStyle.Regular)
        FONTSP = New Font("MS UI Gothic", 14, FontStyle.Regular)
        FONTMP = New Font("MS UI Gothic", 9, FontStyle.Regular)

        'PAGE
        XXTOP = e.MarginBounds.Left - 20
        ' The frame is the margin rectangle grown by 20 on every side: the left and top edges move
        ' out by 20, and the width and height grow by 40. XXTOP, on the line above, is taken from
        ' the left margin. For example, a left margin of 100 and a margin width of 650 give XXTOP
        ' 80 and XXWIDTH 690.
        YYTOP = e.MarginBounds.Top - 20
        XXWIDTH = e.MarginBounds.Width + 40
        YYHEIGHT = e.MarginBounds.Height + 40

        ' XXBOTTOM and YYBOTTOM are the right and bottom margins: the paper size minus the margin
        ' rectangle's start and extent. For example, a paper width of 850, a left margin of 100
        ' and a margin width of 650 give XXBOTTOM 100.
        PAPERSIZEWIDTH = e.PageSettings.PaperSize.Width
        PAPERSIZEHEIGHT = e.PageSettings.PaperSize.Height
        XXBOTTOM = e.PageSettings.PaperSize.Width - e.MarginBounds.Left - e.MarginBounds.Width
        YYBOTTOM = e.PageSettings.PaperSize.Height - e.MarginBounds.Top - e.MarginBounds.Height

        ' The helpers draw first, so the frame, rules, date, page number and footer are already on
        ' the page when the content below is painted over them.
        With e.Graphics

            PrintArea(e.Graphics)                               '用紙枠取
            GridLine(e.Graphics)                                '罫線座標
            DateTime(e.Graphics)                                'Date&Time
            PageNomber(e.Graphics)                              '頁NO.
            PageFootor(e.Graphics)                              'フッター（会社名）


            ' Str puts a leading space before a non-negative number, and the text goes at the
            ' fixed point (20, 1100), not at a position taken from the margins above.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            ' Each case draws its title, the TITLE line, the design notes and the structure type
            ' at a 32 px pitch, then sets J to 48 below its last line (332 → 380, 364 → 412).
            ' There is no Case Else, so for any other value nothing is drawn here and J keeps its
            ' earlier value.
            Select Case D(0)

                Case 1
                    .DrawString("***　丸太積み土留工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　丸太積み土留工の安定計算は、種々の方法が考えられるが、ここでは、控木の長さを奥行", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　きとする土塊重量を安定要素とする重力式として設計する。", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　  　形　　式：丸太積み土留工", FONTAP, Brushes.Black, 116, 332)
                    J = 380

                Case 2

                    .DrawString("***　木枠詰石構造の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    ' Case 2 has three note lines instead of two, which pushes its section
                    ' headings 32 px lower and gives it the larger starting J of 412.
                    .DrawString("      　　木枠詰石構造については、土塊重量を安定要素とする重力式としての安定と、木枠と中詰", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　からなるセル壁体と考え、外力を受けた場合、中詰のせん断破壊に関する検討と、枠材は中", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("      　詰を拘束する強度を有すれば足りるというCellular Bulkhead理論により検討する。", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 332)
                    .DrawString("　　  　形　　式：木枠詰石構造", FONTAP, Brushes.Black, 116, 364)
                    J = 412

                Case 3
                    .DrawString("***　木枠擁壁体工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　木枠擁壁体構造については、地上部分は土塊重量を安定要素とする重力式としての安定と、", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　地下部分はくいとして設計する。", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　  　形　　式：木枠擁壁体工", FONTAP, Brushes.Black, 116, 332)
                    J = 380

            End Select


            ' The figure caption is centred on x = 380 and placed 216 below J. For case 1 that is
            ' 380 + 216 = 596.
            VIEW1(e.Graphics)
            .DrawString("図－2.1.1　模　式　図", FONTAP, Brushes.Black, 380, J + 216, stringFormat01)

            ' The table starts 264 below J. J is the top of the header, J1 its bottom, and J2 the
            ' bottom of the first member-name row. Tracing case 1: J 380 → 644, J1 668, J2 692.
            J = J + 264
            J1 = J + 24
            J2 = J1 + 24

            ' Each band height is a multiple of 24, one text row: 48 is two rows and 72 is three.
            ' J2..J3, J4..J5, J6..J7 and J8..J9 hold value rows. J3..J4, J5..J6 and J7..J8 are
            ' single name rows. Case 1 gives J3 740, J4 764, J5 836, J6 860, J7 908. Case 2 (J
            ' 676) gives J1 700, J2 724, J3 772, J4 796, J5 844, J6 868, J7 940, J8 964, J9 1036.
            ' Case 3 sets only J3 = J2 + 72, three value rows.
            Select Case D(0)

                Case 1
                    J3 = J2 + 48
                    J4 = J3 + 24
                    J5 = J4 + 72
                    J6 = J5 + 24
                    J7 = J6 + 48

                Case 2
                    J3 = J2 + 48
                    J4 = J3 + 24
                    J5 = J4 + 48
                    J6 = J5 + 24
                    J7 = J6 + 72
                    J8 = J7 + 24
                    J9 = J8 + 72

                Case 3
                    J3 = J2 + 72

            End Select

            ' The column edges run left to right: group label 1–2, item 2–3, symbol 3–4, unit 4–5,
            ' value 5–6. Header text is centred on column midpoints, so the symbol header sits at
            ' (460 + 508) / 2 = 484.
            VIEWX(1) = 132
            VIEWX(2) = 196
            VIEWX(3) = 460
            VIEWX(4) = 508
            VIEWX(5) = 572
            VIEWX(6) = 700

            ' These lines are shared by all layouts: rules across the label column at J, J1 and
            ' J3, and symbol and unit dividers only in the header band J..J1 and the first value
            ' band J2..J3. The J1..J2 band has no dividers, so the member name written there runs
            ' across the item, symbol and unit columns.
            .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(2), J)
            .DrawLine(Pens.Black, VIEWX(1), J1, VIEWX(2), J1)
            .DrawLine(Pens.Black, VIEWX(1), J3, VIEWX(2), J3)
            .DrawLine(Pens.Black, VIEWX(3), J, VIEWX(3), J1)
            .DrawLine(Pens.Black, VIEWX(4), J, VIEWX(4), J1)
            .DrawLine(Pens.Black, VIEWX(5), J, VIEWX(5), J1)
            .DrawLine(Pens.Black, VIEWX(3), J2, VIEWX(3), J3)
            .DrawLine(Pens.Black, VIEWX(4), J2, VIEWX(4), J3)
            .DrawLine(Pens.Black, VIEWX(5), J2, VIEWX(5), J3)


            ' Label-column rules close each member group, and the loop rules every 24 px from J to
            ' the bottom boundary across columns 2 to 6. Every band height is a multiple of 24, so
            ' the last step lands exactly on the bottom line. A band height that was not a
            ' multiple of 24 would leave the row rules out of step with the group borders.
            Select Case D(0)

                Case 1
                    .DrawLine(Pens.Black, VIEWX(1), J5, VIEWX(2), J5)
                    .DrawLine(Pens.Black, VIEWX(1), J7, VIEWX(2), J7)

                    ' In case 1, (908 − 644) / 24 = 11 steps, which draws 12 rules from 644 to 908
                    ' inclusive.
                    For I = J To J7 Step 24
                        .DrawLine(Pens.Black, VIEWX(2), I, VIEWX(6), I)
                    Next

                    .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J7)
                    ' The item column's left edge starts at J1, not J, so the header cell spans
                    ' the label and item columns. Its text is centred across VIEWX(1)..VIEWX(3).
                    .DrawLine(Pens.Black, VIEWX(2), J1, VIEWX(2), J7)
                    .DrawLine(Pens.Black, VIEWX(6), J, VIEWX(6), J7)
                    ' Dividers go only in the value bands J4..J5 and J6..J7, which leaves the name
                    ' rows J3..J4 and J5..J6 open for the full-width member name.
                    .DrawLine(Pens.Black, VIEWX(3), J4, VIEWX(3), J5)
                    .DrawLine(Pens.Black, VIEWX(4), J4, VIEWX(4), J5)
                    .DrawLine(Pens.Black, VIEWX(5), J4, VIEWX(5), J5)
                    .DrawLine(Pens.Black, VIEWX(3), J6, VIEWX(3), J7)
                    .DrawLine(Pens.Black, VIEWX(4), J6, VIEWX(4), J7)
                    .DrawLine(Pens.Black, VIEWX(5), J6, VIEWX(5), J7)

                Case 2

                    .DrawLine(Pens.Black, VIEWX(1), J5, VIEWX(2), J5)
                    .DrawLine(Pens.Black, VIEWX(1), J7, VIEWX(2), J7)
                    .DrawLine(Pens.Black, VIEWX(1), J9, VIEWX(2), J9)

                    ' In case 2, (1036 − 676) / 24 = 15 steps, which draws 16 rules covering the
                    ' header and 14 table rows.
                    For I = J To J9 Step 24
                        .DrawLine(Pens.Black, VIEWX(2), I, VIEWX(6), I)
                    Next

                    .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J9)
                    .DrawLine(Pens.Black, VIEWX(2), J1, VIEWX(2), J9)
                    .DrawLine(Pens.Black, VIEWX(6), J, VIEWX(6), J9)

                    .DrawLine(Pens.Black, VIEWX(3), J4, VIEWX(3), J5)
                    .DrawLine(Pens.Black, VIEWX(4), J4, VIEWX(4), J5)
                    .DrawLine(Pens.Black, VIEWX(5), J4, VIEWX(5), J5)
                    .DrawLine(Pens.Black, VIEWX(3), J6, VIEWX(3), J7)
                    .DrawLine(Pens.Black, VIEWX(4), J6, VIEWX(4), J7)
                    .DrawLine(Pens.Black, VIEWX(5), J6, VIEWX(5), J7)
                    .DrawLine(Pens.Black, VIEWX(3), J8, VIEWX(3), J9)
                    .DrawLine(Pens.Black, VIEWX(4), J8, VIEWX(4), J9)
                    .DrawLine(Pens.Black, VIEWX(5), J8, VIEWX(5), J9)

                Case 3

                    ' In case 3, (764 − 644) / 24 = 5 steps, which draws 6 rules: the header, one
                    ' name row and three value rows.
                    For I = J To J3 Step 24
                        .DrawLine(Pens.Black, VIEWX(2), I, VIEWX(6), I)
                    Next

                    .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J3)
                    .DrawLine(Pens.Black, VIEWX(2), J1, VIEWX(2), J3)
                    .DrawLine(Pens.Black, VIEWX(6), J, VIEWX(6), J3)

            End Select

            ' Each row's text starts 4 px below its top rule. Row n is drawn at Y5 + Y2·n, and Y2
            ' = 24 matches the rule pitch. Row 0 is the header.
            Y5 = J + 4
            Y2 = 24

            .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(3)) / 2, Y5, stringFormat01)
            .DrawString("記号", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5, stringFormat01)
            .DrawString("単位", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5, stringFormat01)
            .DrawString("数　 　 値", FONTAP, Brushes.Black, (VIEWX(5) + VIEWX(6)) / 2, Y5, stringFormat01)

            ' Row numbers in each case follow the bands above. A name row shows only WOODNAME. A
            ' row inside a value band shows the item, symbol, unit and a PR value. Group labels
            ' are drawn in the label column near the vertical middle of their group.
            Select Case D(0)

                Case 1

                    ' Every member block follows the same order: set WOODNO, call Wood, then draw
                    ' WOODNAME on the name row. Keep that sequence when adding or moving a member
                    ' so that each name draw stays after its own WOODNO assignment and Wood call.
                    .DrawString("控　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 2, stringFormat01)
                    WOODNO = D(100)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 1)
                    .DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 2)
                    .DrawString("Ｓ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 2, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 2, stringFormat01)
                    ' The value is right-aligned with stringFormat02, so it ends 8 px inside the
                    ' right border, at x = 692. The PR entry is drawn as it is, with no formatting
                    ' here.
                    .DrawString(PR(104), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 2, stringFormat02)


                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 3)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 3, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 3, stringFormat01)
                    .DrawString(PR(105), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 3, stringFormat02)

                    ' Row 6 less 8 px places this label near the middle of its four-row group,
                    ' rows 4 to 7 between the J3 and J5 rules (740 to 836 in case 1).
                    .DrawString("杭　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 6 - 8, stringFormat01)
                    WOODNO = D(103)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 4)
                    .DrawString("杭　　長", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 5)
                    .DrawString("Ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 5, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 5, stringFormat01)
                    .DrawString(PR(107), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 5, stringFormat02)

                    .DrawString("間　　隔", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 6)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 6, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 6, stringFormat01)
                    .DrawString(PR(108), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 6, stringFormat02)

                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 7)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 7, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 7, stringFormat01)
                    .DrawString(PR(109), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 7, stringFormat02)

                    .DrawString("横　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 9, stringFormat01)
                    WOODNO = D(107)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 8)
                    .DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 9)
                    .DrawString("ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 9, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 9, stringFormat01)
                    .DrawString(PR(111), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 9, stringFormat02)

                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 10)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 10, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 10, stringFormat01)
                    .DrawString(PR(112), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 10, stringFormat02)

                Case 2

                    ' Case 2 has four groups: rows 1–3, 4–6, 7–10 and 11–14, closed by rules at
                    ' J3, J5, J7 and J9. The labels at row 2 and row 5 sit in the middle row of
                    ' their three-row groups.
                    .DrawString("柱　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 2, stringFormat01)
                    WOODNO = D(130)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 1)
                    .DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 2)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 2, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 2, stringFormat01)
                    .DrawString(PR(134), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 2, stringFormat02)


                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 3)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 3, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 3, stringFormat01)
                    .DrawString(PR(135), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 3, stringFormat02)

                    .DrawString("貫　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 5, stringFormat01)
                    WOODNO = D(133)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 4)
                    .DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 5)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 5, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 5, stringFormat01)
                    .DrawString(PR(137), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 5, stringFormat02)


                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 6)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 6, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 6, stringFormat01)
                    .DrawString(PR(138), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 6, stringFormat02)

                    ' Row 8 plus 12 px falls halfway between rows 8 and 9, which centres this
                    ' label on the four-row group, rows 7 to 10.
                    .DrawString("敷 成 木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 8 + 12, stringFormat01)
                    WOODNO = D(136)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 7)
                    .DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 8)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 8, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 8, stringFormat01)
                    .DrawString(PR(140), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 8, stringFormat02)


                    .DrawString("配置間隔", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 9)
                    .DrawString("＠", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 9, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 9, stringFormat01)
                    .DrawString(PR(159), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 9, stringFormat02)


                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 10)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 10, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 10, stringFormat01)
                    .DrawString(PR(141), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 10, stringFormat02)

                    ' Row 12 plus 12 px likewise centres this label on rows 11 to 14, which end at
                    ' the J9 rule.
                    .DrawString("立 成 木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 12 + 12, stringFormat01)
                    WOODNO = D(139)
                    Call Wood()
                    .DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 11)
                    .DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 12)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString(PR(143), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)

                    .DrawString("配置間隔", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 13)
                    .DrawString("＠", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString(PR(160), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)

                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 14)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(PR(144), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)


                Case 3

                    ' Y2 × 2.5 centres the label on rows 1 to 4, between J1 and J3. Case 3
                    ' prefixes 材種 to the name because it has only one member.
                    .DrawString("杭　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 2.5, stringFormat01)
                    WOODNO = D(180)
                    Call Wood()
                    .DrawString("材    種： " & WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 1)
                    .DrawString("長     さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 2)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 2, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 2, stringFormat01)
                    .DrawString(PR(184), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 2, stringFormat02)

                    .DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 3)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 3, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 3, stringFormat01)
                    .DrawString(PR(185), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 3, stringFormat02)

                    .DrawString("杭本体の弾性係数", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 4)
                    .DrawString("Ｅ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 4, stringFormat01)
                    ' BSE6 is centred 4 px left of the unit midpoint, and a 9 pt "2" is drawn 16
                    ' px to the right and 2 px higher. Together they form a unit with a raised
                    ' exponent in the unit column.
                    .DrawString(BSE6, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 - 4, Y5 + Y2 * 4, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + 16, Y5 + Y2 * 4 - 2)
                    .DrawString(PR(202), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 4, stringFormat02)

            End Select


        End With

    End Sub

End Class
