' Draws two labelled, dimensioned figures onto a Graphics passed in by the caller. The geometry
' comes from the form-level arrays X and Y, and the printed values come from D, C and H1. Each
' routine sets XMAX and YMAX to the figure's extent and calls GraphicsCALC. It then turns each
' geometry point into a pixel position in the shared LINEX and LINEY arrays, using PLANX1, PLANY1
' and the point scaled by SSCALE. HASIRA adds the scaled Y while MOKU subtracts it, so in MOKU a
' larger Y is drawn higher on screen. Both routines overwrite entries 24 and 25 of LINEX and
' LINEY, along with TBNO, LINE1, X1 and Y1.
Partial Public Class GOPRI : Inherits System.Windows.Forms.Form

    Private Sub HASIRA(ByVal HAS As Graphics)
        ' The extent runs from X(21) to X(22) across and covers abs(Y(23)) plus Y(25) down;
        ' GraphicsCALC runs after these are set and before PLANX1, PLANY1 and SSCALE are read
        ' below.
        XMAX = X(22) - X(21)
        YMAX = Math.Abs(Y(23)) + Y(25)
        GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5

        ' Point 24 is the pixel origin, and shifting it by the absolute X(21) and Y(23) keeps
        ' negative offsets inside the plot. Example: X(21) = -0.5 and SSCALE = 40 give LINEX(24) =
        ' PLANX1 + 20.
        LINEX(24) = PLANX1 + (Math.Abs(X(21)) + 0) * SSCALE
        LINEY(24) = PLANY1 + (Math.Abs(Y(23)) + 0) * SSCALE
        LINEX(25) = LINEX(24) + X(22) * SSCALE
        LINEY(25) = LINEY(24) + Y(22) * SSCALE
        LINEX(26) = LINEX(24) + X(23) * SSCALE
        LINEY(26) = LINEY(24) + Y(23) * SSCALE
        ' Point 27 repeats the origin, so the loop below closes the 24-25-26 outline back at 24
        ' and then carries on to 28.
        LINEX(27) = LINEX(24)
        LINEY(27) = LINEY(24)
        LINEX(28) = LINEX(24) + X(24) * SSCALE
        LINEY(28) = LINEY(24) + Y(24) * SSCALE
        LINEX(29) = LINEX(24) + X(25) * SSCALE
        LINEY(29) = LINEY(24) + Y(25) * SSCALE
        ' Point 30 repeats point 25, so the loop's last segment runs from 29 back to 25.
        LINEX(30) = LINEX(25)
        LINEY(30) = LINEY(25)
        LINEX(31) = LINEX(24) + X(26) * SSCALE
        LINEY(31) = LINEY(24) + Y(26) * SSCALE
        LINEX(32) = LINEX(24) + X(27) * SSCALE
        LINEY(32) = LINEY(24) + Y(27) * SSCALE

        Dim MyPen As New Pen(Color.Black)
        Dim g As System.Drawing.Graphics = HAS

        ' Draws the chained segments 24-25, 25-26, 26-27, 27-28, 28-29 and 29-30; points 31 and 32
        ' lie outside the chain and are joined separately.
        For I = 24 To 29
            g.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        g.DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(32), LINEY(32))

        ' Each group of three lines draws a triangle 10 pixels wide hanging below its point, first
        ' at 24 and then at 25.
        g.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) - 5, LINEY(24) + 10)
        g.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + 5, LINEY(24) + 10)
        g.DrawLine(Pens.Black, LINEX(24) - 5, LINEY(24) + 10, LINEX(24) + 5, LINEY(24) + 10)

        g.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - 5, LINEY(25) + 10)
        g.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) + 5, LINEY(25) + 10)
        g.DrawLine(Pens.Black, LINEX(25) - 5, LINEY(25) + 10, LINEX(25) + 5, LINEY(25) + 10)

        ' Both strokes of each arrowhead leave the tip 4 pixels along x and 2 up or down, so the
        ' head at 28 points left and the heads at 29 and 32 point right.
        X1 = 4 : Y1 = 2
        g.DrawLine(Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) - Y1)
        g.DrawLine(Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) + Y1)
        g.DrawLine(Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) - Y1)
        g.DrawLine(Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) + Y1)
        g.DrawLine(Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) - Y1)
        g.DrawLine(Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) + Y1)

        g.DrawString("A", FONTAP, Brushes.Black, LINEX(24) - 16, LINEY(24) + 10)
        g.DrawString("B", FONTAP, Brushes.Black, LINEX(25) + 4, LINEY(25) + 10)

        TBNO = "L = " & Format(D(155), "##0.000") & " m"
        ' Placed 16 pixels above the midpoint of 28 and 29, with stringFormat01 deciding alignment
        ' at that point.
        g.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(28) + LINEX(29)) / 2, LINEY(28) - 16, stringFormat01)
        g.DrawString("X", FONTAP, Brushes.Black, LINEX(32) + 2, LINEY(32) - 10)

        ' A D(1) of 1 selects tf units and any other value gives kN; the number printed is C(83)
        ' either way.
        If D(1) = 1 Then
            TBNO = "W = " & Format(C(83), "###,##0.000") & " tf/m"
        Else
            TBNO = "W = " & Format(C(83), "###,##0.000") & " kN/m"
        End If
        LINE1 = g.MeasureString(TBNO, FONTAP).Width
        ' After the -90 rotation the text runs upward from its origin, so starting LINE1/2 below
        ' the midpoint of 25 and 26 centres it there. Example: LINEY(25) = 100, LINEY(26) = 40 and
        ' LINE1 = 30 put the start at 85, and the text reaches 55.
        g.TranslateTransform(LINEX(26) + 8, (LINEY(25) + LINEY(26)) / 2 + LINE1 / 2)
        g.RotateTransform(-90)
        g.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        ' Without this reset, later drawing on the caller's Graphics would stay rotated and
        ' shifted.
        g.ResetTransform()

        g = Nothing
        MyPen.Dispose()
    End Sub

    Private Sub MOKU(ByVal MO As Graphics)
        'NODE GENERATION

        XMAX = X(7) - X(9)
        ' The extent runs from X(9) to X(7) across and from Y(20) up to Y(7); GraphicsCALC gets
        ' these before any pixel position is computed.
        YMAX = Y(7) - Y(20)
        GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5

        ' Point 3 is the pixel origin, shifted by the absolute X(9) and Y(7); every other point
        ' subtracts its scaled Y, so points with a smaller Y sit lower.
        LINEX(3) = PLANX1 + (Math.Abs(X(9)) + 0) * SSCALE
        LINEY(3) = PLANY1 + (Math.Abs(Y(7)) + 0) * SSCALE
        ' Point 2 is moved 8 pixels left of the scaled X(8).
        LINEX(2) = LINEX(3) + X(8) * SSCALE - 8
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
        LINEX(12) = LINEX(3) + X(15) * SSCALE
        LINEY(12) = LINEY(3) - Y(15) * SSCALE
        LINEX(13) = LINEX(3) + X(16) * SSCALE
        LINEY(13) = LINEY(3) - Y(16) * SSCALE
        LINEX(14) = LINEX(3) + X(17) * SSCALE
        LINEY(14) = LINEY(3) - Y(17) * SSCALE
        ' Point 15 repeats point 11, so the first drawing loop returns to 11 before going on to
        ' 16.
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
        LINEX(23) = LINEX(14)
        ' Example: LINEY(12) = 200 and LINEY(13) = 110 give 200 - 60 = 140, two thirds of the way
        ' from 12 toward 13; CInt rounds this to a whole pixel.
        LINEY(23) = CInt(LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3)   '合力作用位置
        LINEX(24) = LINEX(3) + X(21) * SSCALE
        LINEY(24) = LINEY(3) - Y(21) * SSCALE
        LINEX(25) = LINEX(3) + X(22) * SSCALE
        LINEY(25) = LINEY(3) - Y(22) * SSCALE

        Dim MyPen As New Pen(Color.Black)
        Dim g As System.Drawing.Graphics = MO

        ' Chains points 2 through 16 as one polyline; point 17 starts a second chain running to
        ' 22, so no segment joins 16 to 17.
        For I = 2 To 15
            g.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        For I = 17 To 21
            g.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        ' Extra segments outside both chains: 6 to 14, 9 to 24, 11 to 25, and the 24-25 line that
        ' links the last two.
        g.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))
        g.DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(24), LINEY(24))
        g.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(25), LINEY(25))
        g.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(25), LINEY(25))

        ' Vertical arrowheads spread 2 pixels to each side and 4 along y; the heads at 7 and 13
        ' point down and those at 8 and 12 point up.
        X1 = 2 : Y1 = 4
        g.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
        g.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) + X1, LINEY(7) - Y1)
        g.DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(8) - X1, LINEY(8) + Y1)
        g.DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(8) + X1, LINEY(8) + Y1)
        g.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
        g.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
        g.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
        g.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)

        ' Horizontal arrowheads: at 4 and 24 they point left, at 5 and 25 they point right.
        X1 = 4 : Y1 = 2
        g.DrawLine(Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) - Y1)
        g.DrawLine(Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) + Y1)
        g.DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) - Y1)
        g.DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) + Y1)
        g.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + X1, LINEY(24) - Y1)
        g.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + X1, LINEY(24) + Y1)
        g.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - X1, LINEY(25) - Y1)
        g.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - X1, LINEY(25) + Y1)

        g.DrawString("A", FONTAP, Brushes.Black, LINEX(19) - 18, LINEY(19) - 16)
        g.DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 18, LINEY(3) + 4)
        g.DrawString("C", FONTAP, Brushes.Black, LINEX(6) - 4, LINEY(6) + 4)
        g.DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)

        TBNO = "h = " & Format(D(183), "##0.000") & " m"
        LINE1 = g.MeasureString(TBNO, FONTAP).Width
        ' The rotation adds C(0) degrees to the -90 turn, so the h label tilts with C(0) beside
        ' the 7-8 line, and the LINE1/2 offset centres it on the midpoint of their y values.
        g.TranslateTransform(LINEX(7) + (LINEX(7) - LINEX(8)) / 3 - 14, (LINEY(7) + LINEY(8)) / 2 + LINE1 / 2)
        g.RotateTransform(-(90 + C(0)))
        g.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        g.ResetTransform()

        TBNO = "B = " & Format(D(184), "##0.000") & " m"
        LINE1 = g.MeasureString(TBNO, FONTAP).Width
        ' B and T are placed 16 pixels above the midpoints of 4-5 and 24-25 and aligned there by
        ' stringFormat01.
        g.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, (LINEY(4) + LINEY(5)) / 2 - 16, stringFormat01)
        TBNO = "T = " & Format(D(185), "##0.000") & " m"
        LINE1 = g.MeasureString(TBNO, FONTAP).Width
        g.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(24) + LINEX(25)) / 2, (LINEY(24) + LINEY(25)) / 2 - 16, stringFormat01)
        TBNO = "H = " & Format(H1, "##0.000") & " m"
        LINE1 = g.MeasureString(TBNO, FONTAP).Width
        ' H1 labels the 12-13 span and is turned to read upward, 16 pixels left of point 12.
        g.TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + LINE1 / 2)
        g.RotateTransform(-90)
        g.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        g.ResetTransform()

        X1 = 4 : Y1 = 2
        ' Two 20-pixel arrows meet at point 23: a horizontal one whose head at 23 points left, and
        ' then a vertical one whose head at 23 points down.
        g.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
        g.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
        g.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)
        X1 = 2 : Y1 = 4
        g.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
        g.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
        g.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

        ' PH prints the sum C(8)+C(9)+C(10) and Pv prints C(11)+C(12)+C(13); a D(1) of 1 picks tf,
        ' otherwise kN.
        If D(1) = 1 Then
            DAT1 = "PH= " & Format(C(8) + C(9) + C(10), "#,##0.000") & " tf"
            DAT2 = "Pv= " & Format(C(11) + C(12) + C(13), "#,##0.000") & " tf"
        Else
            DAT1 = "PH= " & Format(C(8) + C(9) + C(10), "#,##0.000") & " kN"
            DAT2 = "Pv= " & Format(C(11) + C(12) + C(13), "#,##0.000") & " kN"
        End If
        ' Both texts start 5 pixels right of point 23, with Pv stacked 15 pixels above PH.
        g.DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
        g.DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)

        g = Nothing
        MyPen.Dispose()


    End Sub
End Class
