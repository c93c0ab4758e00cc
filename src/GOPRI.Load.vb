' Loads a saved calculation from a random-access file into shared arrays and turns the values into
' the display strings that the print preview report reads. The load handler reads fixed record
' numbers into R, D, C, X, Y, LINEX and LINEY, reformats the same records as text in PR, and then
' copies entries into PTEXT and the angle, load and unit fields. D(0) and D(1) choose which
' entries are copied. It sets PageCount(4) from D(0) and the X(4)/X(2) comparison, then fills the
' contents list with page-numbered headings for that variant. Six check box handlers unlock the
' group boxes and offset spinners that the load handler leaves disabled.
Imports System.Drawing.Printing
Imports System.IO
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens. Everything it writes (PR, PTEXT, FAI, BETA, DELTA, Q, QT1,
    ''' BSE1 to BSE13, PPP, PageCount) lives outside this method, so the report drawing code sees it
    ''' only after this handler returns. The file named by savefile is opened and read with no
    ''' existence check.
    ''' </summary>
    Private Sub GOPRI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When NEWF is 999 nothing is read or set up, so the preview, group boxes and contents
        ' list keep their designer state.
        If NEWF = 999 Then Exit Sub
        Dim endd As String
        ' The bitmap paths come from the process working directory, not the executable folder, so
        ' the three images must sit wherever the program was started from.
        endd = System.IO.Directory.GetCurrentDirectory()
        GRAPPATH1 = Path.Combine(endd, "MD2.BMP")
        GRAPPATH2 = Path.Combine(endd, "MD3.BMP")
        GRAPPATH3 = Path.Combine(endd, "MD4.BMP")


        ' Get a free file number. 
        filenum = FreeFile()
        ' Random mode reads fixed-length records by number. Every FileGet below passes an explicit
        ' record number, so the only ordering that matters is that a later read into the same
        ' variable replaces an earlier one.
        FileOpen(filenum, savefile, OpenMode.Random)

        FileGet(filenum, TITLE, 1)
        FileGet(filenum, ComName, 2)

        ' R(I) takes record I+3, so R covers records 3 to 1003.
        For I = 0 To 1000
            J = I + 3
            FileGet(filenum, R(I), J)
        Next I

        ' D also starts at record 3, so D(0) is record 3 and D(114) is record 117. These are the
        ' same records already read into R.
        For I = 0 To 229
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I

        ' C(I) takes record I+300, so C(65) is record 365. When PR(300+I) is later set from C(I),
        ' each value stays under its own record number.
        For I = 0 To 230
            J = I + 300
            FileGet(filenum, C(I), J)
        Next I

        '寸法の入力（X,Y)
        J = 600
        ' X and Y are interleaved: X(0) is record 600, Y(0) is record 601, X(1) is record 602, and
        ' so on up to Y(99) at record 799.
        For I = 0 To 99
            FileGet(filenum, X(I), J)
            FileGet(filenum, Y(I), J + 1)
            J = J + 2
        Next I
        ' LINEX and LINEY use the same pairing, from record 800 to 999.
        J = 800
        For I = 0 To 99
            FileGet(filenum, LINEX(I), J)
            FileGet(filenum, LINEY(I), J + 1)
            J = J + 2
        Next I

        ' Record 50 lies inside the ranges already read into R and D. It is read again here into
        ' KYODO, which later picks the long-term or short-term label.
        FileGet(filenum, KYODO, 50)

        LINE1 = Len(ComName)

        ' ***   Y(5)=D ,Y(3)=A   ***
        H1 = Y(5) - Y(3)
        ' Example: Y(5) = 6.0 and Y(3) = 1.5 give H1 = 4.5, so PTEXT(0) is "4.500", HDAT1 is
        ' "1.500" and HDAT2 is "2.250".
        PTEXT(0) = Format(H1, "##0.000")

        HDAT1 = Format(H1 / 3.0#, "##0.000")

        HDAT2 = Format(H1 / 2.0#, "##0.000")

        TextBoxC.Text = ComName

        ' PTEXT(0) is set before this loop and is left untouched by it. PTEXT(1) onward must start
        ' empty because the Select Case below fills only some of them.
        For I = 1 To 200
            PTEXT(I) = ""
        Next I

        PR(1) = TITLE
        PR(2) = ComName

        For I = 3 To 1000
            FileGet(filenum, A, I)
            PR(I) = Format(A, "###,##0.000")
        Next I

        If D(1) = 1 Then
            For I = 100 To 109 Step 3
                PR(300 + I) = Format(C(I), "###,###,##0.000")
            Next I
        Else
            For I = 100 To 109 Step 3
                PR(300 + I) = Format(C(I), "###,###,##0")
            Next I
        End If

        ' Scientific notation: for example, 0.00012345 shows as "1.234500E-4". This loop fills
        ' PR(401), PR(404), PR(407) and PR(410).
        For I = 101 To 110 Step 3
            PR(300 + I) = Format(C(I), "0.000000E+0")
        Next I

        ' The third member of each triple goes to PR(402), PR(405), PR(408) and PR(411).
        For I = 102 To 111 Step 3
            PR(300 + I) = Format(C(I), "0.000000E+0")
        Next I

        If D(1) = 2 Then

            For I1 = 4 To 29 Step 5
                For I = 0 To 3
                    PR(3 + I1 + I) = Format(D(I1 + I), "###,##0.00")
                Next I
            Next I1

        Else
            ' D(I) came from record I+3, the same record number as PR(3+I), so this reformats
            ' PR(6) to PR(35) with one decimal.
            For I = 3 To 32
                PR(3 + I) = Format(D(I), "###,##0.0")
            Next I
        End If

        ' Each case copies the same kinds of entries from a different block of records. A D(0)
        ' outside 1 to 3 leaves FAI, BETA, DELTA, Q and QT1 at their earlier values and PTEXT(1)
        ' onward empty.
        Select Case D(0)
            Case 1
                ' Text and number come from the same record: PTEXT(1) and FAI are both record 117,
                ' PTEXT(2) and BETA are record 119, and PTEXT(3) and DELTA are record 120.
                PTEXT(1) = PR(117)
                PTEXT(2) = PR(119)
                PTEXT(3) = PR(120)
                FAI = D(114)
                BETA = D(116)
                DELTA = D(117)
                PTEXT(10) = PR(123)      ' K
                'γt=PR(124)
                PTEXT(12) = PR(116)      'frk
                PTEXT(13) = PR(115)      'fck
                PTEXT(14) = PR(118)      'PHI
                PTEXT(15) = PR(124)       'qt
                PTEXT(16) = PR(121)      'U
                PTEXT(17) = PR(125)
                ' D(118) is record 121, the value shown in PTEXT(16), and D(120) is record 123,
                ' the value shown in PTEXT(10).
                Q = D(118)
                QT1 = D(120)

            Case 2
                ' The first three texts and FAI, BETA and DELTA sit 31 records later than in case
                ' 1; PR(148) and D(145) are both record 148.
                PTEXT(1) = PR(148)
                PTEXT(2) = PR(150)
                PTEXT(3) = PR(151)
                FAI = D(145)
                BETA = D(147)
                DELTA = D(148)
                'γt=PR(155)
                PTEXT(10) = PR(156)      ' K
                PTEXT(12) = PR(147)      'frk
                PTEXT(13) = PR(152)      'fck
                PTEXT(14) = PR(149)      'PHI
                PTEXT(15) = PR(157)      'qt
                PTEXT(16) = PR(154)      'U
                PTEXT(17) = PR(164)
                Q = D(151)
                QT1 = D(153)
                ' 鋼矢板計算 
                If D(1) = 1 Then
                    ' Each PR(3xx) assignment here replaces the record text with C(xx), which was
                    ' read from that same record number. C(65) gets five decimals when D(1) is 1
                    ' and four otherwise.
                    PR(365) = Format(C(65), "###,##0.00000")
                Else
                    PR(365) = Format(C(65), "###,##0.0000")
                End If
                PR(360) = Format(C(60), "###,##0.0000")
                PR(363) = Format(C(63), "###,##0.0000")
                PR(364) = Format(C(64), "###,##0.0000")
                PR(371) = Format(C(71), "###,##0.0000")
                PR(372) = Format(C(72), "###,##0.0000")
                PR(373) = Format(C(73), "###,##0.0000")
                PR(379) = Format(C(79), "###,##0.0000")
                PR(380) = Format(C(80), "###,##0.0000")
                PR(383) = Format(C(83), "###,##0.0000")
                PR(384) = Format(C(84), "###,##0.0000")
                PR(385) = Format(C(85), "###,##0.0000")
                ' PR(370) from C(70) is shown as a whole number with thousands separators.
                PR(370) = Format(C(70), "###,##0")
                For I = 66 To 69
                    PR(300 + I) = Format(C(I), "###,##0.00")
                Next I
                For I = 74 To 77
                    PR(300 + I) = Format(C(I), "###,##0.00")
                Next I
                PR(381) = Format(C(81), "###,##0.00")
                PR(382) = Format(C(82), "###,##0.00")
                PR(386) = Format(C(86), "###,##0.00")
                PR(387) = Format(C(87), "###,##0.00")



            Case 3
                ' This case sits 74 records after case 1: PR(191) and D(188) are both record 191,
                ' and Q and QT1 match PTEXT(16) and PTEXT(10) in the same way.
                PTEXT(1) = PR(191)
                PTEXT(2) = PR(193)
                PTEXT(3) = PR(194)
                FAI = D(188)
                BETA = D(190)
                DELTA = D(191)
                'γt=PR(198)
                PTEXT(10) = PR(199)      ' K
                PTEXT(12) = PR(190)      'frk
                PTEXT(13) = PR(195)      'fck
                PTEXT(14) = PR(192)      'PHI
                PTEXT(15) = PR(200)      'qt
                PTEXT(16) = PR(197)      'U
                PTEXT(17) = PR(205)
                Q = D(194)
                QT1 = D(196)
                ' D(199) is record 202 and D(207) is record 210, so each value stays in its own PR
                ' slot but in scientific notation. The unit block below sets PR(210) again after
                ' this case has run.
                PR(202) = Format(D(199), "0.000000E+0")
                PR(210) = Format(D(207), "0.000000E+0")
                ' 鋼矢板計算 
                PR(362) = Format(C(62), "0.000000E+0")
                PR(363) = Format(C(63), "0.000000E+0")
                PR(366) = Format(C(66), "###,##0.0000")
                PR(367) = Format(C(67), "###,##0.00")
                PR(368) = Format(C(68), "###,##0.00")
                ' D(200) is record 203. Its decimals follow D(1), like the other unit-dependent
                ' fields.
                If D(1) = 1 Then
                    PR(203) = Format(D(200), "###,##0.000")
                Else
                    PR(203) = Format(D(200), "###,###,##0.0")
                End If

        End Select

        ' These sums and differences combine FAI, BETA and DELTA from the chosen case with C(0),
        ' which was read from record 300. They are only turned into label text; no trigonometric
        ' value is computed.
        COS1 = FAI - C(0)
        COS2 = C(0) + DELTA
        SIN1 = FAI + DELTA
        COS3 = C(0) - BETA
        ' SIN2 is clamped at zero: FAI = 30 with BETA = 35 gives 0, while FAI = 30 with BETA = 10
        ' gives 20.
        If BETA > FAI Then SIN2 = 0 Else SIN2 = FAI - BETA

        PTEXT(4) = "cos  (" & Format(COS1, "##0.000") & ")"
        PTEXT(5) = "cos  (" & Format(C(0), "##0.000") & ")"
        PTEXT(6) = "cos(" & Format(COS2, "##0.000") & ")"
        PTEXT(7) = "sin(" & Format(SIN1, "##0.000") & ")"
        PTEXT(8) = "sin(" & Format(SIN2, "##0.000") & ")"
        PTEXT(9) = "cos(" & Format(COS3, "##0.000") & ")"
        ' PTEXT(11) labels the same COS2 sum as PTEXT(6), but with a sin prefix.
        PTEXT(11) = "sin(" & Format(COS2, "##0.000") & ")"

        '使用単位(条件にて)
        If D(1) = 1 Then
            ' D(1) = 1 selects the tf and kg label set; any other value selects the kN and N set.
            ' BSE9 and BSE11 are fixed strings that switch with the same choice.
            BSE1 = " tf "
            BSE2 = " tf/m "
            BSE3 = " tf/m2 "
            BSE4 = " tf/m3 "
            BSE5 = " kg "
            BSE6 = " kg/cm "
            BSE7 = " kg/cm2 "
            BSE8 = " kg/cm3 "
            BSE9 = "0.80"
            BSE10 = " tf・m "
            BSE11 = "5"
            BSE12 = " cm "
            ' This assignment runs after the Select Case for every D(0), so it is the PR(210) text
            ' that remains. D(199) is multiplied by 10 here, so 2.5E-3 shows as "2.500000E-2".
            PR(210) = Format(D(199) * 10, "0.000000E+0")
            BSE13 = " kg/cm "    '単位 kg/cm を使用する場合を考え
        Else                          ' kN,mm,度 等を使用
            BSE1 = " kN "
            BSE2 = " kN/m "
            BSE3 = " kN/m2 "
            BSE4 = " kN/m3 "
            BSE5 = " N "
            BSE6 = " N/mm "
            BSE7 = " N/mm2 "
            BSE8 = " N/mm3 "
            BSE9 = "8.0"
            BSE10 = " kN・m "
            BSE11 = "6"
            BSE12 = " mm "
            ' With this unit set the factor is 1000, so the same 2.5E-3 shows as "2.500000E+0".
            PR(210) = Format(D(199) * 1000, "0.000000E+0")
            BSE13 = " kN/m "
        End If


        ' Only KYODO = 1 gives the long-term label; zero, two or any other value gives the
        ' short-term one.
        If KYODO = 1 Then
            PPP = "  (長期)  ------ "
        Else
            PPP = "  (短期)  ------ "
        End If

        '土圧計算のためのページング
        For I = 0 To 20
            ' Clearing entries 0 to 20 means only PageCount(4) can be nonzero after this method.
            PageCount(I) = 0
        Next I

        ' PageCount(4) encodes both inputs: D(0) = n gives 2n when X(4) is less than X(2) and 2n −
        ' 1 otherwise. For example, D(0) = 2 with X(4) = 3 and X(2) = 5 gives 4. A D(0) outside 1
        ' to 3 leaves it at 0, and then only the common headings are listed.
        If X(4) < X(2) Then

            Select Case D(0)
                Case 1  '重力式
                    PageCount(4) = 2
                Case 2   '鋼矢板
                    PageCount(4) = 4
                Case 3   ' セル
                    PageCount(4) = 6
            End Select
        Else
            Select Case D(0)
                Case 1  '重力
                    PageCount(4) = 1
                Case 2   '鋼矢板
                    PageCount(4) = 3
                Case 3   '　セル
                    PageCount(4) = 5

            End Select
        End If

        ' All reads are done, so the file number is released here before the UI setup.
        FileClose(filenum)

        'ページは1ページから出力
        WAKUSEN = 1
        ' A single column shows one page across the preview.
        PrintPreviewControl1.Visible = True
        PrintPreviewControl1.Columns = 1

        NumericUpDown1.Value = 0
        ' Every group box and offset spinner starts disabled; in this code, only the check box
        ' handlers below turn them on.
        GroupBoxA.Enabled = False
        GroupBoxB.Enabled = False
        GroupBoxC.Enabled = False
        GroupBoxA2.Enabled = False
        GroupBoxB2.Enabled = False
        GroupBoxC2.Enabled = False

        NumericUpDownAX.Enabled = False
        NumericUpDownAY.Enabled = False
        NumericUpDownBX.Enabled = False
        NumericUpDownBY.Enabled = False
        NumericUpDownCX.Enabled = False
        NumericUpDownCY.Enabled = False

        BPNOM = 20
        ' Each heading is prefixed with its report page number and a colon. The common entries
        ' cover pages 1 to 6.
        ListBox1.Items.Add("")
        ListBox1.Items.Add("0:  ***   目　　　次   ***")
        ListBox1.Items.Add("")
        ListBox1.Items.Add(" 1:§1.設計要旨")
        ListBox1.Items.Add(" 1:§2.設計条件")
        ListBox1.Items.Add(" 1:　1.設計条件")
        ListBox1.Items.Add(" 3:§3.設計荷重")
        ListBox1.Items.Add(" 3:　1.土圧の計算")
        ListBox1.Items.Add(" 3:　 (1)主働土圧係数の計算")
        ListBox1.Items.Add(" 4: 　(2)主働土圧力の計算(単位幅1ｍ当り)")
        ListBox1.Items.Add(" 6:　2.壁体自重の計算")
        '  必要に応じ増減
        Select Case PageCount(4)
            ' This case has no overburden soil or surcharge sections, so the stability headings
            ' start on page 8.
            Case 1
                ListBox1.Items.Add(" 6:　 (1)壁体全体（ABCD）体積")
                ListBox1.Items.Add(" 6: 　(2)控木・横木控除後の壁体（ABCD）重量")
                ListBox1.Items.Add(" 6: 　(3)壁体（ABCD）の図心位置")
                ListBox1.Items.Add(" 7: 　(4)壁体部控木体積・重量")
                ListBox1.Items.Add(" 7: 　(5)壁体部横木体積・重量")
                ListBox1.Items.Add(" 8:§4.重力式壁体としての安定計算")
                ListBox1.Items.Add(" 8:  1.荷重の集計")
                ListBox1.Items.Add(" 9:  2.安定計算（直接基礎）")
                ListBox1.Items.Add(" 9:   (1)転倒に対する安定計算")
                ListBox1.Items.Add("10:   (2)滑動に対する安定計算")
                ListBox1.Items.Add("11:   (3)支持に対する安定計算")
            ' Sections 3 and 4 are inserted on pages 8 and 9, which moves the stability headings
            ' two pages later than in case 1.
            Case 2
                ListBox1.Items.Add(" 6: 　(1)壁体全体（ABCD）体積")
                ListBox1.Items.Add(" 6: 　(2)控木・横木控除後の壁体（ABCD）重量")
                ListBox1.Items.Add(" 6: 　(3)壁体（ABCD）の図心位置")
                ListBox1.Items.Add(" 7: 　(4)壁体部控木体積・重量")
                ListBox1.Items.Add(" 7: 　(5)壁体部横木体積・重量")
                ListBox1.Items.Add(" 8:　3.上載土砂重量の計算")
                ListBox1.Items.Add(" 8: 　(1)上載土砂（DEF）体積")
                ListBox1.Items.Add(" 8: 　(2)上載土砂（DEF）重量")
                ListBox1.Items.Add(" 8: 　(3)上載土砂（DEF）の図心位置")
                ListBox1.Items.Add(" 9:　4.上載荷重の計算")
                ListBox1.Items.Add(" 9: 　(1)上載荷重（E～F）")
                ListBox1.Items.Add(" 9: 　(2)上載荷重（E～F）の図心位置")
                ListBox1.Items.Add("10:§4.重力式壁体としての安定計算")
                ListBox1.Items.Add("10:  1.荷重の集計")
                ListBox1.Items.Add("11:  2.安定計算（直接基礎）")
                ListBox1.Items.Add("11:   (1)転倒に対する安定計算")
                ListBox1.Items.Add("12:   (2)滑動に対する安定計算")
                ListBox1.Items.Add("13:   (3)支持に対する安定計算")

            ' Cases 3 and 4 add the cell wall and frame member sections. Case 4 also inserts the
            ' soil and surcharge pages and so ends on page 20 instead of 18.
            Case 3
                ListBox1.Items.Add(" 6:　 (1)壁体全体（A'B'C'D'）体積")
                ListBox1.Items.Add(" 6: 　(2)壁体全体（A'B'C'D'）重量")
                ListBox1.Items.Add(" 6: 　(3)壁体全体（A'B'C'D'）の図心位置")
                ListBox1.Items.Add(" 7:§4.重力式壁体としての安定計算")
                ListBox1.Items.Add(" 7:  1.荷重の集計")
                ListBox1.Items.Add(" 8:  2.安定計算（直接基礎）")
                ListBox1.Items.Add(" 8:   (1)転倒に対する安定計算")
                ListBox1.Items.Add(" 9:   (2)滑動に対する安定計算")
                ListBox1.Items.Add("10:   (3)支持に対する安定計算")
                ListBox1.Items.Add("11:§5.セル壁体としての安定計算")
                ListBox1.Items.Add("11:  1.土圧の計算")
                ListBox1.Items.Add("11:   (1)中詰土の主働土圧係数の計算")
                ListBox1.Items.Add("11:   (2)中詰土の受動土圧係数の計算")
                ListBox1.Items.Add("11:  2.中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）")
                ListBox1.Items.Add("11:  3.セル壁体の安全率")
                ListBox1.Items.Add("12:§6.枠材の設計")
                ListBox1.Items.Add("12:  1.枠部材の設計手法")
                ListBox1.Items.Add("12:  2.各部材の使用部材と断面性能")
                ListBox1.Items.Add("13:  3.壁材（立成木）の設計")
                ListBox1.Items.Add("13:   (1)荷重")
                ListBox1.Items.Add("13:   (2)反力")
                ListBox1.Items.Add("13:   (3)断面力")
                ListBox1.Items.Add("14:   (4)応力度計算")
                ListBox1.Items.Add("15:  4.下部水平材（貫木）の設計")
                ListBox1.Items.Add("15:   (1)荷重")
                ListBox1.Items.Add("15:   (2)反力")
                ListBox1.Items.Add("15:   (3)断面力")
                ListBox1.Items.Add("16:   (4)応力度計算")
                ListBox1.Items.Add("17:  5.柱材（柱木）の設計")
                ListBox1.Items.Add("17:   (1)荷重")
                ListBox1.Items.Add("17:   (2)反力")
                ListBox1.Items.Add("17:   (3)断面力")
                ListBox1.Items.Add("18:   (4)応力度計算")
            Case 4
                ListBox1.Items.Add(" 6:　 (1)壁体全体（A'B'C'D'）体積")
                ListBox1.Items.Add(" 6: 　(2)壁体全体（A'B'C'D'）重量")
                ListBox1.Items.Add(" 6: 　(3)壁体全体（A'B'C'D'）の図心位置")
                ListBox1.Items.Add(" 7:　3.上載土砂重量の計算")
                ListBox1.Items.Add(" 7: 　(1)上載土砂（DEF）体積")
                ListBox1.Items.Add(" 7: 　(2)上載土砂（DEF）重量")
                ListBox1.Items.Add(" 7: 　(3)上載土砂（DEF）の図心位置")
                ListBox1.Items.Add(" 8:　4.上載荷重の計算")
                ListBox1.Items.Add(" 8: 　(1)上載荷重（E～F）")
                ListBox1.Items.Add(" 8: 　(2)上載荷重（E～F）の図心位置")
                ListBox1.Items.Add(" 9:§4.重力式壁体としての安定計算")
                ListBox1.Items.Add(" 9:  1.荷重の集計")
                ListBox1.Items.Add("10:  2.安定計算（直接基礎）")
                ListBox1.Items.Add("10:   (1)転倒に対する安定計算")
                ListBox1.Items.Add("11:   (2)滑動に対する安定計算")
                ListBox1.Items.Add("12:   (3)支持に対する安定計算")
                ListBox1.Items.Add("13:§5.セル壁体としての安定計算")
                ListBox1.Items.Add("13:  1.土圧の計算")
                ListBox1.Items.Add("13:   (1)中詰土の主働土圧係数の計算")
                ListBox1.Items.Add("13:   (2)中詰土の受動土圧係数の計算")
                ListBox1.Items.Add("13:  2.中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）")
                ListBox1.Items.Add("13:  3.セル壁体の安全率")
                ListBox1.Items.Add("14:§6.枠材の設計")
                ListBox1.Items.Add("14:  1.枠部材の設計手法")
                ListBox1.Items.Add("14:  2.各部材の使用部材と断面性能")
                ListBox1.Items.Add("15:  3.壁材（立成木）の設計")
                ListBox1.Items.Add("15:   (1)荷重")
                ListBox1.Items.Add("15:   (2)反力")
                ListBox1.Items.Add("15:   (3)断面力")
                ListBox1.Items.Add("16:   (4)応力度計算")
                ListBox1.Items.Add("17:  4.下部水平材（貫木）の設計")
                ListBox1.Items.Add("17:   (1)荷重")
                ListBox1.Items.Add("17:   (2)反力")
                ListBox1.Items.Add("17:   (3)断面力")
                ListBox1.Items.Add("18:   (4)応力度計算")
                ListBox1.Items.Add("19:  5.柱材（柱木）の設計")
                ListBox1.Items.Add("19:   (1)荷重")
                ListBox1.Items.Add("19:   (2)反力")
                ListBox1.Items.Add("19:   (3)断面力")
                ListBox1.Items.Add("20:   (4)応力度計算")
            ' Cases 5 and 6 end with the pile design section. Case 6 runs two pages later than
            ' case 5, ending on page 16 instead of 14.
            Case 5
                ListBox1.Items.Add(" 6:　 (1)壁体全体（ABCD）体積")
                ListBox1.Items.Add(" 6: 　(2)壁体全体（ABCD）重量")
                ListBox1.Items.Add(" 6: 　(3)壁体全体（ABCD）の図心位置")
                ListBox1.Items.Add(" 7:§4.重力式壁体としての安定計算")
                ListBox1.Items.Add(" 7:  1.荷重の集計")
                ListBox1.Items.Add(" 8:  2.安定計算（直接基礎）")
                ListBox1.Items.Add(" 8:   (1)転倒に対する安定計算")
                ListBox1.Items.Add(" 9:   (2)滑動に対する安定計算")
                ListBox1.Items.Add("10:   (3)支持に対する安定計算")
                ListBox1.Items.Add("11:§5.くい材の設計")
                ListBox1.Items.Add("11:　1.くいの諸元")
                ListBox1.Items.Add("12:　2.設計荷重")
                ListBox1.Items.Add("12:  3.くいの特性値")
                ListBox1.Items.Add("12:  4.くい計算方法の判定")
                ListBox1.Items.Add("13:  5.くい本体の変位・断面力")
                ListBox1.Items.Add("14:  6.くい本体の応力度計算")

            Case 6
                ListBox1.Items.Add(" 6:　 (1)壁体全体（ABCD）体積")
                ListBox1.Items.Add(" 6: 　(2)壁体全体（ABCD）重量")
                ListBox1.Items.Add(" 6: 　(3)壁体全体（ABCD）の図心位置")
                ListBox1.Items.Add(" 7:　3.上載土砂重量の計算")
                ListBox1.Items.Add(" 7: 　(1)上載土砂（DEF）体積")
                ListBox1.Items.Add(" 7: 　(2)上載土砂（DEF）重量")
                ListBox1.Items.Add(" 7: 　(3)上載土砂（DEF）の図心位置")
                ListBox1.Items.Add(" 8:　4.上載荷重の計算")
                ListBox1.Items.Add(" 8: 　(1)上載荷重（E～F）")
                ListBox1.Items.Add(" 8: 　(2)上載荷重（E～F）の図心位置")
                ListBox1.Items.Add(" 9:§4.重力式壁体としての安定計算")
                ListBox1.Items.Add(" 9:  1.荷重の集計")
                ListBox1.Items.Add("10:  2.安定計算（直接基礎）")
                ListBox1.Items.Add("10:   (1)転倒に対する安定計算")
                ListBox1.Items.Add("11:   (2)滑動に対する安定計算")
                ListBox1.Items.Add("12:   (3)支持に対する安定計算")
                ListBox1.Items.Add("13:§5.くい材の設計")
                ListBox1.Items.Add("13:　1.くいの諸元")
                ListBox1.Items.Add("14:　2.設計荷重")
                ListBox1.Items.Add("14:  3.くいの特性値")
                ListBox1.Items.Add("14:  4.くい計算方法の判定")
                ListBox1.Items.Add("15:  5.くい本体の変位・断面力")
                ListBox1.Items.Add("16:  6.くい本体の応力度計算")

        End Select

    End Sub
    ''' <summary>
    ''' Each of these handlers sets its two group boxes from one check box, so both follow the box's
    ''' state after every change.
    ''' </summary>
    Private Sub CheckBoxA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxA.CheckedChanged

        GroupBoxA.Enabled = CheckBoxA.Checked
        GroupBoxA2.Enabled = CheckBoxA.Checked
    End Sub

    Private Sub CheckBoxB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxB.CheckedChanged

        GroupBoxB.Enabled = CheckBoxB.Checked
        GroupBoxB2.Enabled = CheckBoxB.Checked

    End Sub

    Private Sub CheckBoxC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxC.CheckedChanged

        GroupBoxC.Enabled = CheckBoxC.Checked
        GroupBoxC2.Enabled = CheckBoxC.Checked
    End Sub

    ''' <summary>
    ''' These check boxes unlock the X and Y spinners in the same way, independently of the group
    ''' box check boxes.
    ''' </summary>
    Private Sub CheckBoxAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAS.CheckedChanged
        NumericUpDownAX.Enabled = CheckBoxAS.Checked
        NumericUpDownAY.Enabled = CheckBoxAS.Checked
    End Sub

    Private Sub CheckBoxBS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBS.CheckedChanged
        NumericUpDownBX.Enabled = CheckBoxBS.Checked
        NumericUpDownBY.Enabled = CheckBoxBS.Checked
    End Sub

    Private Sub CheckBoxCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCS.CheckedChanged

        NumericUpDownCX.Enabled = CheckBoxCS.Checked
        NumericUpDownCY.Enabled = CheckBoxCS.Checked
    End Sub

End Class
