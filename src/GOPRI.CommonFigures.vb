Option Strict Off
Option Explicit On

Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a dimensioned figure from model points X/Y(23)–(39). The points are scaled into
    ''' LINEX/LINEY(26)–(42), two polylines and a base line are drawn, and arrowheads and the L, H,
    ''' h' and P labels are added.
    ''' </summary>
    Private Sub MOKUPILE(ByVal MOPI As System.Drawing.Graphics)



        ' XMAX and YMAX are set before GraphicsCALC, and PLANX1, PLANY1 and SSCALE are read only
        ' after that call, so these extents must come first.
        XMAX = System.Math.Abs(X(36)) + System.Math.Abs(X(37))
        YMAX = System.Math.Abs(Y(26)) + System.Math.Abs(Y(23))
        Call GraphicsCALC()

        L1 = 0.2
        L2 = 1
        L3 = 1.5
        '
        LINEX(40) = PLANX1 + (System.Math.Abs(X(38)) + 0) * SSCALE
        ' LINEX(40)/LINEY(40) is the anchor every other point is offset from. Taking the absolute
        ' values of X(38) and Y(23) puts point 41 exactly on PLANX1 when X(38) ≤ 0, and point 26
        ' exactly on PLANY1 when Y(23) ≥ 0.
        LINEY(40) = PLANY1 + (System.Math.Abs(Y(23)) + 0) * SSCALE
        ' Screen index is model index + 3, so X(23)..X(36) fill LINEX(26)..LINEX(39). Y is
        ' subtracted because screen y grows downward. E.g. anchor (100, 200), SSCALE 10, X(25) = 2
        ' and Y(25) = 1.5 give LINEX(28) = 120 and LINEY(28) = 185.
        For I = 26 To 39
            LINEX(I) = LINEX(40) + X(I - 3) * SSCALE
            LINEY(I) = LINEY(40) - Y(I - 3) * SSCALE
        Next

        ' Index 40 holds the anchor, so X(37) is never mapped, and points 41 and 42 take X(38) and
        ' X(39).
        For I = 41 To 42
            LINEX(I) = LINEX(40) + X(I - 3) * SSCALE
            LINEY(I) = LINEY(40) - Y(I - 3) * SSCALE
        Next

        Dim pn As System.Drawing.Pen
        With MOPI
            pn = New System.Drawing.Pen(Color.Black)
            '----寸法----


            For I = 26 To 33

                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next

            For I = 35 To 38

                ' Second open polyline, points 35 through 39.
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next

            .DrawLine(Pens.Black, LINEX(40), LINEY(40), LINEX(41), LINEY(41))


            ' X1 and Y1 are shared module fields reused as arrowhead half-sizes: 4 by 2 for the
            ' horizontal arrow, then 2 by 4 for the vertical ones.
            X1 = 4
            Y1 = 2

            ' Both strokes run right from point 37, so the head points left.
            .DrawLine(Pens.Black, LINEX(37), LINEY(37), LINEX(37) + X1, LINEY(37) - Y1)
            .DrawLine(Pens.Black, LINEX(37), LINEY(37), LINEX(37) + X1, LINEY(37) + Y1)
            X1 = 2
            Y1 = 4
            ' Strokes going up from point 30 make a head pointing down, and the strokes at 31 make
            ' one pointing up. Point 42 gets strokes both ways because it closes both the L
            ' dimension (30–42) and the H dimension (42–31).
            .DrawLine(Pens.Black, LINEX(30), LINEY(30), LINEX(30) - X1, LINEY(30) - Y1)
            .DrawLine(Pens.Black, LINEX(30), LINEY(30), LINEX(30) + X1, LINEY(30) - Y1)

            .DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(31) - X1, LINEY(31) + Y1)
            .DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(31) + X1, LINEY(31) + Y1)

            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) - Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) + X1, LINEY(42) - Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) + Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) + X1, LINEY(42) + Y1)

            ' Same pair of opposing heads for the h' dimension between points 35 and 36.
            .DrawLine(Pens.Black, LINEX(35), LINEY(35), LINEX(35) - X1, LINEY(35) - Y1)
            .DrawLine(Pens.Black, LINEX(35), LINEY(35), LINEX(35) + X1, LINEY(35) - Y1)
            .DrawLine(Pens.Black, LINEX(36), LINEY(36), LINEX(36) - X1, LINEY(36) + Y1)
            .DrawLine(Pens.Black, LINEX(36), LINEY(36), LINEX(36) + X1, LINEY(36) + Y1)

            '-------L寸法----

            TBNO$ = "L = " & Format(C(25), "##0.000") & " m"

            ' The width is measured first so the rotated label can be centred. The origin moves 16
            ' px left of the dimension line and LINE1/2 below its midpoint, and the −90° turn then
            ' runs the text upward so its middle sits on the midpoint.
            LINE1 = .MeasureString(TBNO$, FONTAP).Width

            .TranslateTransform(LINEX(30) - 16, (LINEY(30) + LINEY(42)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO$, FONTAP, Brushes.Black, 0, 0)
            ' Clears the translation and rotation so the next label starts unshifted; any
            ' transform the Graphics carried on entry is dropped too.
            .ResetTransform()

            '-------H寸法----------------
            TBNO$ = "H = " & Format(D(183), "##0.000") & " m"

            LINE1 = .MeasureString(TBNO$, FONTAP).Width

            .TranslateTransform(LINEX(42) - 16, (LINEY(42) + LINEY(31)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO$, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            '----------h'寸法----------
            TBNO$ = "h' = " & Format(D(183) / 3, "##0.000") & " m"

            ' h' is one third of H, e.g. D(183) = 3.6 gives "h' = 1.200 m"; it is centred between
            ' points 35 and 36.
            LINE1 = .MeasureString(TBNO$, FONTAP).Width

            .TranslateTransform(LINEX(35) - 16, (LINEY(35) + LINEY(36)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO$, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()
            '--------------P文字

            If D(1) = 1 Then
                ' D(1) = 1 picks the tf label and any other value picks kN; the number is not
                ' converted. "#,##0.000" adds thousands separators, e.g. 1234.5 becomes
                ' "1,234.500".
                DAT1$ = "P = " & Format(C(60), "#,##0.000") & " tf"

            Else


                DAT1$ = "P = " & Format(C(60), "#,##0.000") & " kN"

            End If


            ' P is written 5 px right of point 36 and 15 px above it.
            .DrawString(DAT1$, FONTAP, Brushes.Black, LINEX(36) + 5, LINEY(36) - 15)

        End With

    End Sub

    ''' <summary>
    ''' Draws a picture at x = 210, y = J, so J must already hold the wanted row, as HYOU leaves it.
    ''' D(0) = 1 or 2 picks GRAPPATH1 or GRAPPATH2, and every other value, 0 included, falls to
    ''' GRAPPATH3.
    ''' </summary>
    Private Sub VIEW1(ByVal VI1 As System.Drawing.Graphics)

        Dim b As System.Drawing.Bitmap

        If D(0) = 1 Then

            GRAPPATH = GRAPPATH1

        ElseIf D(0) = 2 Then
            GRAPPATH = GRAPPATH2

        Else

            GRAPPATH = GRAPPATH3

        End If

        ' The file is read again on every call; a missing or unreadable path throws here.
        b = New System.Drawing.Bitmap(GRAPPATH)

        With VI1
            .DrawImage(b, 210, J)

        End With


    End Sub

    ''' <summary>
    ''' Sets WOODNAME from WOODNO 1–6. Any other number leaves WOODNAME as the previous call set it.
    ''' </summary>
    Private Sub Wood()


        Select Case WOODNO
            Case 1
                WOODNAME = "あかまつ・くろまつ・べいまつ"
            Case 2
                WOODNAME = "ひのき・からまつ・ひば・べいひ"
            Case 3
                WOODNAME = "つが・べいつが"
            Case 4
                WOODNAME = "すぎ・もみ・えぞまつ・とどまつ・べにまつ・べいすぎ"
            Case 5
                WOODNAME = "かし"
            Case 6
                WOODNAME = "くり・なら・ぶな・けやき"

        End Select

    End Sub
    ''' <summary>
    ''' Draws the report page for the structure type in D(0): table rules, column headings, title
    ''' block and, for type 1, the timber specifications. J is left at the y where following content
    ''' starts.
    ''' </summary>
    Private Sub HYOU(ByVal HU As Drawing.Graphics)
        Dim pn As System.Drawing.Pen

        With HU
            pn = New System.Drawing.Pen(Color.Black)

            VIEWX(1) = 132         '項目の列
            VIEWX(2) = 196         '記号の列
            VIEWX(3) = 460         '単位の列
            VIEWX(4) = 508         'マークの列
            VIEWX(5) = 572          '定数の列
            VIEWX(6) = 700

            ' Row height is 24. Rules starting at VIEWX(2) leave the item column open, so that
            ' cell spans several rows.
            J2 = 24
            '項     目
            .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(6), J)
            .DrawLine(Pens.Black, VIEWX(1), J + J2, VIEWX(6), J + J2)
            .DrawLine(Pens.Black, VIEWX(2), J + J2 * 2, VIEWX(6), J + J2 * 2)
            .DrawLine(Pens.Black, VIEWX(2), J + J2 * 3, VIEWX(6), J + J2 * 3)
            .DrawLine(Pens.Black, VIEWX(1), J + J2 * 4, VIEWX(6), J + J2 * 4)
            '土留工・擁壁工（重力式構造）の設計計算
            Select Case D(0)
                Case 1
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 5, VIEWX(6), J + J2 * 5)
                    '木枠詰石構造の設計計算
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 6, VIEWX(6), J + J2 * 6)

                    '木枠擁壁体工の設計計算
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 7, VIEWX(6), J + J2 * 7)

                    .DrawLine(Pens.Black, VIEWX(1), J + J2 * 8, VIEWX(6), J + J2 * 8)
                    '丸太積み土留工 　有
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 9, VIEWX(6), J + J2 * 9)

                    '木枠詰石構造 有
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 10, VIEWX(6), J + J2 * 10)


                    ' For type 1, J3 = 24·11 = 264 and J4 = 264 + 24·12 = 552; these are absolute
                    ' y values, not offsets from J. Types 2 and 3 keep whatever J3 and J4 already
                    ' hold, since they are module fields.
                    J3 = J2 * 11
                    J4 = J3 + J2 * 12

                Case 2, 3
            End Select

            For I = J3 To J4 Step J2
                '単位ボックス
                .DrawLine(Pens.Black, VIEWX(1), I, VIEWX(6), I)
            Next


            .DrawLine(Pens.Black, VIEWX(1), I + J2, VIEWX(5), I + J2)
            .DrawLine(Pens.Black, VIEWX(1), I + J2, VIEWX(5), I + J2)
            ' Draws rules at y = 24, 48 … up to J1 + 24, ending at VIEWX(5). J1 is not set here,
            ' and a negative J1 draws nothing.
            For I = 0 To J1 Step 24


                .DrawLine(Pens.Black, VIEWX(1), I + J2, VIEWX(5), I + J2)

            Next



            ' Vertical rules run at VIEWX(1)–VIEWX(5) from y 268 to 588; none is drawn at
            ' VIEWX(6).
            For I = 1 To 5


                .DrawLine(Pens.Black, VIEWX(I), 268, VIEWX(I), 588)

            Next


            ' Each heading's x is the midpoint of LINEX(n) and LINEX(n+1), so it follows whatever
            ' those shared figure points hold when HYOU runs, not VIEWX.
            .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (LINEX(1) + LINEX(2)) / 2, 276, stringFormat01)
            .DrawString("記号", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 276, stringFormat01)
            .DrawString("単位", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 276, stringFormat01)
            .DrawString("数　 　 値", FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, 276, stringFormat01)

            Select Case D(0)

                Case 1

                    .DrawString("***　土留工・擁壁工（重力式構造）の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)


                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　丸太積み土留工の安定計算は、種々の方法が考えられるが、ここでは、控木の長さを奥行きとする", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　土塊重量を安定要素とする重力式として設計する。", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　  　形　　式：丸太積み土留工（重力式構造）", FONTAP, Brushes.Black, 116, 332)
                    J = 348

                    ' J ends at 648. The timber lines below step down by 24 to J + 216 = 864, and
                    ' J stays 648 after this method.
                    J = 648

                    ' D(100), D(103) and D(107) hold the wood codes for 控木, 杭木 and 横木. Each is
                    ' copied to WOODNO so Wood can fill WOODNAME before its line is drawn.
                    WOODNO = D(100)

                    Call Wood()

                    .DrawString("　　  　控　　木：" & WOODNAME, FONTAP, Brushes.Black, 116, J)

                    ' PR entries are printed exactly as stored, with no formatting here.
                    .DrawString("                  控　　長：S = " & PR(104) & " m", FONTAP, Brushes.Black, 116, J + 24)
                    .DrawString("                  末　　口：d = " & PR(105) & " m", FONTAP, Brushes.Black, 116, J + 48)
                    WOODNO = D(103)
                    Wood()
                    '
                    .DrawString("　　  　杭　　木：" & WOODNAME, FONTAP, Brushes.Black, 116, J + 72)
                    .DrawString("                  杭　　長：L = " & PR(107) & " m", FONTAP, Brushes.Black, 116, J + 96)
                    .DrawString("                  間　　隔：P = " & PR(108) & " m", FONTAP, Brushes.Black, 116, J + 120)
                    .DrawString("                  末 　 口：d = " & PR(109) & " m", FONTAP, Brushes.Black, 116, J + 144)
                    WOODNO = D(107)
                    Wood()

                    .DrawString("　　  　横　　木：" & WOODNAME, FONTAP, Brushes.Black, 116, J + 168)
                    .DrawString("                  横 木 長：l = " & PR(111) & " m", FONTAP, Brushes.Black, 116, J + 192)
                    .DrawString("                  末　  口：d = " & PR(112) & " m", FONTAP, Brushes.Black, 116, J + 216)


                Case 2

                    .DrawString("***　木枠詰石構造の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)


                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　木枠詰石構造については、木枠と中詰からなるセル壁体と考え、外力を受けた場合、中詰のせん", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　断破壊に関する検討と、枠材は中詰を拘束する強度を有すれば足りるというCellular Bulkhead理", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("      　論により設計する。", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 332)
                    .DrawString("　　  　形　　式：木枠詰石構造", FONTAP, Brushes.Black, 116, 364)
                    ' J is set 16 px below the last line drawn (364 + 16) as the start for later
                    ' content; type 3 does the same with 300 + 16.
                    J = 380
                Case 3

                    .DrawString("***　木枠擁壁体工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)

                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　地上部分は重力式壁体と考え、地下部分は杭として設計する。", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("　　  　形　　式：木枠擁壁体工", FONTAP, Brushes.Black, 116, 300)
                    J = 316
            End Select


        End With


    End Sub
    ''' <summary>
    ''' Draws the outline labelled A–F from model points X/Y, scaled into LINEX/LINEY(1)–(23) around
    ''' an anchor at point 3.
    ''' </summary>
    Private Sub DOATU(ByVal DA As Drawing.Graphics)

        ' Width is X(7) − X(9) and height is Y(7) − Y(20). Both feed GraphicsCALC before PLANX1,
        ' PLANY1 and SSCALE are read.
        XMAX = X(7) - X(9)
        YMAX = Y(7) - Y(20)


        Call GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5
        '----------------
        LINEX(3) = PLANX1 + (System.Math.Abs(X(9)) + 0) * SSCALE
        ' Because the anchor uses |X(9)| and |Y(7)|, point 1 lands on PLANX1 when X(9) ≤ 0, and
        ' point 17 lands on PLANY1 when Y(7) ≥ 0.
        LINEY(3) = PLANY1 + (System.Math.Abs(Y(7)) + 0) * SSCALE

        LINEX(1) = LINEX(3) + X(9) * SSCALE
        LINEY(1) = LINEY(3) - Y(9) * SSCALE

        LINEX(2) = LINEX(3) + X(8) * SSCALE
        LINEY(2) = LINEY(3) - Y(8) * SSCALE

        LINEX(4) = LINEX(3) + X(19) * SSCALE
        LINEY(4) = LINEY(3) - Y(19) * SSCALE

        LINEX(5) = LINEX(3) + X(20) * SSCALE
        LINEY(5) = LINEY(3) - Y(20) * SSCALE

        LINEX(6) = LINEX(3) + X(3) * SSCALE
        LINEY(6) = LINEY(3) - Y(3) * SSCALE

        LINEX(7) = LINEX(3) + X(13) * SSCALE
        LINEY(7) = LINEY(3) - Y(13) * SSCALE
        LINEX(8) = LINEX(3) + X(14) * SSCALE
        LINEY(8) = LINEY(3) - Y(14) * SSCALE
        LINEX(9) = LINEX(3) + X(1) * SSCALE
        LINEY(9) = LINEY(3) - Y(1) * SSCALE
        LINEX(10) = LINEX(3) + X(2) * SSCALE
        LINEY(10) = LINEY(3) - Y(2) * SSCALE
        LINEX(11) = LINEX(3) + X(5) * SSCALE
        LINEY(11) = LINEY(3) - Y(5) * SSCALE
        ' Points 12 and 13 are moved 48 px right; in this method only their y values are used.
        LINEX(12) = LINEX(3) + X(15) * SSCALE + 48
        LINEY(12) = LINEY(3) - Y(15) * SSCALE
        LINEX(13) = LINEX(3) + X(16) * SSCALE + 48
        LINEY(13) = LINEY(3) - Y(16) * SSCALE
        LINEX(14) = LINEX(3) + X(17) * SSCALE

        LINEY(14) = LINEY(3) - Y(17) * SSCALE


        ' Point 15 copies 11. Points 19, 21 and 22 repeat the mappings of X(1), X(3) and X(2), so
        ' they coincide with points 9, 6 and 10.
        LINEX(15) = LINEX(11)
        LINEY(15) = LINEY(11)
        LINEX(16) = LINEX(3) + X(18) * SSCALE
        LINEY(16) = LINEY(3) - Y(18) * SSCALE
        LINEX(17) = LINEX(3) + X(7) * SSCALE
        LINEY(17) = LINEY(3) - Y(7) * SSCALE
        LINEX(18) = LINEX(3) + X(4) * SSCALE
        LINEY(18) = LINEY(3) - Y(4) * SSCALE
        LINEX(19) = LINEX(3) + X(1) * SSCALE
        LINEY(19) = LINEY(3) - Y(1) * SSCALE
        LINEX(20) = LINEX(3) + X(0) * SSCALE
        LINEY(20) = LINEY(3) - Y(0) * SSCALE
        LINEX(21) = LINEX(3) + X(3) * SSCALE
        LINEY(21) = LINEY(3) - Y(3) * SSCALE
        LINEX(22) = LINEX(3) + X(2) * SSCALE
        LINEY(22) = LINEY(3) - Y(2) * SSCALE

        ' LINEY(23) lies two thirds of the way from point 12 to point 13, e.g. 100 and 250 give
        ' 200.
        LINEY(23) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3
        ' This interpolates where line C–D (points 6 to 10) reaches that height. With 6 at (100,
        ' 300), 10 at (160, 150) and y = 200, x = 100 + 100·60/150 = 140. If points 6 and 10 share
        ' a y, the divisor is zero and the result is not finite.
        LINEX(23) = LINEX(6) + (LINEY(6) - LINEY(23)) * (LINEX(10) - LINEX(6)) / (LINEY(6) - LINEY(10))

        Dim pn As System.Drawing.Pen
        With DA
            pn = New System.Drawing.Pen(Color.Black)

            ' Draws path 1–2–3, then loop 3–6–10–9–3 (B, C, D, A), then segments 18–17, 18–10 and
            ' 10–11.
            .DrawLine(Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
            .DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
            .DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))

            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))

            .DrawString("A", FONTAP, Brushes.Black, LINEX(19) - 18, LINEY(19) - 16)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 18, LINEY(3) + 4)
            .DrawString("C", FONTAP, Brushes.Black, LINEX(6) - 4, LINEY(6) + 4)
            .DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)

            ' E and F are labelled only when X(4) < X(2), i.e. point 18 lies left of D; the lines
            ' to 18 and 11 are drawn either way.
            If X(4) < X(2) Then

                .DrawString("E", FONTAP, Brushes.Black, LINEX(18) - 4, LINEY(18) - 16)
                .DrawString("F", FONTAP, Brushes.Black, LINEX(11) - 4, LINEY(11) - 16)

            End If


        End With


    End Sub


End Class
