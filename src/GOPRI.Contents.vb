' Draws the table-of-contents page of a printed design-calculation report and lets the user choose
' whether frame lines are printed. The print handler first draws the shared page furniture through
' helper routines. It then fills the shared TAB array with "page:heading" strings picked by
' PageCount(4), and sets J (the last filled index) and J1 (the row pitch). A loop draws each entry
' with an indent based on its first character, a leader line and a right-side page number. The
' button handler stores the frame-line choice in WAKUSEN before calling PageSet.
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument26_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument26.PrintPage

        PNO = 0

        '余白枠
        Call PrintArea(e.Graphics)
        '枠線
        Call GridLine(e.Graphics)
        '日付の印刷
        Call DateTime(e.Graphics)
        'ページ番号の印刷
        Call PageNomber(e.Graphics)
        'フッダー及び発注者名
        Call PageFootor(e.Graphics)


        Dim gra As Graphics = e.Graphics

        ' Str puts a leading space before a non-negative number, so BPNON prints with one blank
        ' before its digits near the bottom-left of the page.
        gra.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

        '目次内容の設定
        TAB(0) = "1:§1. 設計要旨"
        TAB(1) = "1:§2. 設計条件"
        TAB(2) = "1:1. 設計条件"
        TAB(3) = "3:§3. 設計荷重"
        TAB(4) = "3:1. 土圧の計算"
        TAB(5) = "3:(1) 主働土圧係数の計算"
        TAB(6) = "4:(2) 主働土圧力の計算(単位幅1ｍ当り)"
        TAB(7) = "6:2. 壁体自重の計算"

        ' Entries 0 to 7 are common to every layout; each case below adds its own entries from
        ' index 8 up to J. PageCount(4) is expected to be 1 to 6. For any other value no case
        ' runs, so J, J1 and any TAB slots above 7 keep whatever they held before this call.
        Select Case PageCount(4)
            Case 1
                '土留重力式
                TAB(8) = "6:(1) 壁体全体（ABCD）体積"
                TAB(9) = "6:(2) 控木・横木控除後の壁体（ABCD）重量"
                TAB(10) = "6:(3) 壁体（ABCD）の図心位置"
                TAB(11) = "7:(4) 壁体部控木体積・重量"
                TAB(12) = "7:(5) 壁体部横木体積・重量"
                TAB(13) = "8:§4. 重力式壁体としての安定計算"
                TAB(14) = "8:1. 荷重の集計"
                TAB(15) = "9:2. 安定計算（直接基礎）"
                TAB(16) = "9:(1) 転倒に対する安定計算"
                TAB(17) = "10:(2) 滑動に対する安定計算"
                TAB(18) = "11:(3) 支持に対する安定計算"
                J = 18
                J1 = 20

            Case 2
                '土留重力+上載
                TAB(8) = "6:(1) 壁体全体（ABCD）体積"
                TAB(9) = "6:(2) 控木・横木控除後の壁体（ABCD）重量"
                TAB(10) = "6:(3) 壁体（ABCD）の図心位置"
                TAB(11) = "7:(4) 壁体部控木体積・重量"
                TAB(12) = "7:(5) 壁体部横木体積・重量"
                TAB(13) = "8:3. 上載土砂重量の計算"
                TAB(14) = "8:(1) 上載土砂（DEF）体積"
                TAB(15) = "8:(2) 上載土砂（DEF）重量"
                TAB(16) = "8:(3) 上載土砂（DEF）の図心位置"
                TAB(17) = "9:4. 上載荷重の計算"
                TAB(18) = "9:(1) 上載荷重（E～F）"
                TAB(19) = "9:(2) 上載荷重（E～F）の図心位置"
                TAB(20) = "10:§4. 重力式壁体としての安定計算"
                TAB(21) = "10:1. 荷重の集計"
                TAB(22) = "11:2. 安定計算（直接基礎）"
                TAB(23) = "11:(1) 転倒に対する安定計算"
                TAB(24) = "12:(2) 滑動に対する安定計算"
                TAB(25) = "13:(3) 支持に対する安定計算"
                J = 25
                J1 = 20

            Case 3
                '組杭土矢板式
                TAB(8) = "6:(1) 壁体全体（A'B'C'D'）体積"
                TAB(9) = "6:(2) 壁体全体（A'B'C'D'）重量"
                TAB(10) = "6:(3) 壁体全体（A'B'C'D'）の図心位置"
                TAB(11) = "7:§4. 重力式壁体としての安定計算"
                TAB(12) = "7:1. 荷重の集計"
                TAB(13) = "8:2. 安定計算（直接基礎）"
                TAB(14) = "8:(1) 転倒に対する安定計算"
                TAB(15) = "9:(2) 滑動に対する安定計算"
                TAB(16) = "10:(3) 支持に対する安定計算"

                TAB(17) = "11:§5. セル壁体としての安定計算"
                TAB(18) = "11:1. 土圧の計算"
                TAB(19) = "11:(1) 中詰土の主働土圧係数の計算"
                TAB(20) = "11:(2) 中詰土の受動土圧係数の計算"
                TAB(21) = "11:2. 中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）"
                TAB(22) = "11:3. セル壁体の安全率"

                TAB(23) = "12:§6. 枠材の設計"
                TAB(24) = "12:1. 枠部材の設計手法"
                TAB(25) = "12:2. 各部材の使用部材と断面性能"
                TAB(26) = "13:3. 壁材（立成木）の設計"
                TAB(27) = "13:(1) 荷重"
                TAB(28) = "13:(2) 反力"
                TAB(29) = "13:(3) 断面力"
                TAB(30) = "14:(4) 応力度計算"
                TAB(31) = "15:4. 下部水平材（貫木）の設計"
                TAB(32) = "15:(1) 荷重"
                TAB(33) = "15:(2) 反力"
                TAB(34) = "15:(3) 断面力"
                TAB(35) = "16:(4) 応力度計算"
                TAB(36) = "17:5. 柱材（柱木）の設計"
                TAB(37) = "17:(1) 荷重"
                TAB(38) = "17:(2) 反力"
                TAB(39) = "17:(3) 断面力"
                TAB(40) = "18:(4) 応力度計算"
                J = 40
                J1 = 20

            Case 4
                '組杭土矢板+上載
                TAB(8) = "6:(1) 壁体全体（A'B'C'D'）体積"
                TAB(9) = "6:(2) 壁体全体（A'B'C'D'）重量"
                TAB(10) = "6:(3) 壁体全体（A'B'C'D'）の図心位置"
                TAB(11) = "7:3. 上載土砂重量の計算"
                TAB(12) = "7:(1) 上載土砂（DEF）体積"
                TAB(13) = "7:(2) 上載土砂（DEF）重量"
                TAB(14) = "7:(3) 上載土砂（DEF）の図心位置"
                TAB(15) = "8:4. 上載荷重の計算"
                TAB(16) = "8:(1) 上載荷重（E～F）"
                TAB(17) = "8:(2) 上載荷重（E～F）の図心位置"
                TAB(18) = "9:§4. 重力式壁体としての安定計算"
                TAB(19) = "9:1. 荷重の集計"
                TAB(20) = "10:2. 安定計算（直接基礎）"
                TAB(21) = "10:(1) 転倒に対する安定計算"
                TAB(22) = "11:(2) 滑動に対する安定計算"
                TAB(23) = "12:(3) 支持に対する安定計算"

                TAB(24) = "13:§5. セル壁体としての安定計算"
                TAB(25) = "13:1. 土圧の計算"
                TAB(26) = "13:(1) 中詰土の主働土圧係数の計算"
                TAB(27) = "13:(2) 中詰土の受動土圧係数の計算"
                TAB(28) = "13:2. 中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）"
                TAB(29) = "13:3. セル壁体の安全率"

                TAB(30) = "14:§6. 枠材の設計"
                TAB(31) = "14:1. 枠部材の設計手法"
                TAB(32) = "14:2. 各部材の使用部材と断面性能"
                TAB(33) = "15:3. 壁材（立成木）の設計"
                TAB(34) = "15:(1) 荷重"
                TAB(35) = "15:(2) 反力"
                TAB(36) = "15:(3) 断面力"
                TAB(37) = "16:(4) 応力度計算"
                TAB(38) = "17:4. 下部水平材（貫木）の設計"
                TAB(39) = "17:(1) 荷重"
                TAB(40) = "17:(2) 反力"
                TAB(41) = "17:(3) 断面力"
                TAB(42) = "18:(4) 応力度計算"
                TAB(43) = "19:5. 柱材（柱木）の設計"
                TAB(44) = "19:(1) 荷重"
                TAB(45) = "19:(2) 反力"
                TAB(46) = "19:(3) 断面力"
                TAB(47) = "20:(4) 応力度計算"
                ' This is the longest list, 48 rows, so rows are packed at 18 instead of 20. The
                ' last row then lands at 132 + 47*18 = 978 rather than 132 + 47*20 = 1072, which
                ' stays clear of the BPNON text drawn at y = 1100.
                J = 47
                J1 = 18

            Case 5
                '鋼管杭打設式
                TAB(8) = "6:(1) 壁体全体（ABCD）体積"
                TAB(9) = "6:(2) 壁体全体（ABCD）重量"
                TAB(10) = "6:(3) 壁体全体（ABCD）の図心位置"
                TAB(11) = "7:§4. 重力式壁体としての安定計算"
                TAB(12) = "7:1. 荷重の集計"
                TAB(13) = "8:2. 安定計算（直接基礎）"
                TAB(14) = "8:(1) 転倒に対する安定計算"
                TAB(15) = "9:(2) 滑動に対する安定計算"
                TAB(16) = "10:(3) 支持に対する安定計算"
                TAB(17) = "11:§5. くい材の設計"
                TAB(18) = "11:1. くいの諸元"
                TAB(19) = "12:2. 設計荷重"
                TAB(20) = "12:3. くいの特性値"
                TAB(21) = "12:4. くい計算方法の判定"
                TAB(22) = "13:5. くい本体の変位・断面力"
                TAB(23) = "14:6. くい本体の応力度計算"
                J = 23
                J1 = 20

            Case 6
                '鋼管杭打設+上載
                TAB(8) = "6:(1) 壁体全体（ABCD）体積"
                TAB(9) = "6:(2) 壁体全体（ABCD）重量"
                TAB(10) = "6:(3) 壁体全体（ABCD）の図心位置"
                TAB(11) = "7:3. 上載土砂重量の計算"
                TAB(12) = "7:(1) 上載土砂（DEF）体積"
                TAB(13) = "7:(2) 上載土砂（DEF）重量"
                TAB(14) = "7:(3) 上載土砂（DEF）の図心位置"
                TAB(15) = "8:4. 上載荷重の計算"
                TAB(16) = "8:(1) 上載荷重（E～F）"
                TAB(17) = "8:(2) 上載荷重（E～F）の図心位置"
                TAB(18) = "9:§4. 重力式壁体としての安定計算"
                TAB(19) = "9:1. 荷重の集計"
                TAB(20) = "10:2. 安定計算（直接基礎）"
                TAB(21) = "10:(1) 転倒に対する安定計算"
                TAB(22) = "11:(2) 滑動に対する安定計算"
                TAB(23) = "12:(3) 支持に対する安定計算"
                TAB(24) = "13:§5. くい材の設計"
                TAB(25) = "13:1. くいの諸元"
                TAB(26) = "14:2. 設計荷重"
                TAB(27) = "14:3. くいの特性値"
                TAB(28) = "14:4. くい計算方法の判定"
                TAB(29) = "15:5. くい本体の変位・断面力"
                TAB(30) = "16:6. くい本体の応力度計算"
                J = 30
                J1 = 20
        End Select

        ' X5 is the left edge for "§" headings and Y5 the title's vertical position; the rows
        ' start below it.
        X1 = 150
        X5 = 130
        Y5 = 100

        ' LINE1 (the width of "§1.") is the indent for numbered headings, and LINE1 + LINE2
        ' (adding "1. ") is the deeper indent for "(n)" sub-items, so each level lines up with the
        ' text of the level above.
        LINE1 = gra.MeasureString("§1.", FONTAP).Width
        LINE2 = gra.MeasureString("1. ", FONTAP).Width
        LINE3 = gra.MeasureString("2.中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）　", FONTAP).Width

        ' The title is drawn at x = 425 with stringFormat01, which controls its alignment.
        gra.DrawString("目　　　次", FONTAP, Brushes.Black, 425, Y5, stringFormat01)

        ' The first entry row sits 32 units below the title line.
        Y5 = Y5 + 32

        For I = 0 To J
            ' J2 is the 1-based position of the first colon. The part after it becomes the heading
            ' (DAT1) and the part before it the page number (DAT2). For "6:2. 壁体自重の計算", J3 = 12
            ' and J2 = 2, so DAT1 = Right(…, 10) = "2. 壁体自重の計算" and DAT2 = "6".
            J2 = InStr(TAB(I), ":")
            J3 = Len(TAB(I))
            DAT1 = Strings.Right(TAB(I), J3 - J2)
            DAT2 = Strings.Left(TAB(I), J2 - 1)

            ' The indent is chosen from the heading's first character (GetChar is 1-based). "§"
            ' gives X6 = X5. An ASCII "(" gives X5 + LINE1 + LINE2. Anything else, such as "1." or
            ' "2.", gives X5 + LINE1.
            If GetChar(DAT1, 1) = "§" Then
                X6 = X5
            ElseIf GetChar(DAT1, 1) = "(" Then
                X6 = X5 + LINE1 + LINE2
            Else
                X6 = X5 + LINE1
            End If

            LINE4 = gra.MeasureString(DAT1, FONTAP).Width
            ' The leader line starts 24 units past the end of the measured heading text.
            X4 = X6 + LINE4 + 24

            ' Each row's y is Y5 + I*J1. For example, in case 1 the last entry (I = 18) sits at
            ' 132 + 18*20 = 492. The leader runs from X4 to x = 630, eight units below the row's
            ' top. The page number is drawn at x = 700 with stringFormat02.
            gra.DrawString(DAT1, FONTAP, Brushes.Black, X6, Y5 + (I * J1))
            gra.DrawLine(Pens.Black, X4, Y5 + (I * J1) + 8, 630, Y5 + (I * J1) + 8)
            gra.DrawString(DAT2, FONTAP, Brushes.Black, 700, Y5 + (I * J1), stringFormat02)

        Next I

    End Sub
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Yes stores 1 and any other answer stores 2. WAKUSEN is not a local variable, so the
        ' choice stays in effect after this handler returns.
        Msg = MsgBox("枠線有り", MsgBoxStyle.YesNo, "枠線の有無")        '枠線--------------------------------------------

        If Msg = MsgBoxResult.Yes Then
            WAKUSEN = 1
        Else
            WAKUSEN = 2
        End If

        ' PageSet is called only after WAKUSEN holds the new choice.
        Call PageSet()

    End Sub
End Class
