' Draws three scaled line figures onto a caller's Graphics from model coordinates in metres held
' in the shared X and Y arrays, plus values from D and C. Each drawing method sets XMAX and YMAX
' to its figure's extent and then calls GraphicsCALC to fit SSCALE to the plan box. Only after
' that does it map points into the shared LINEX and LINEY arrays, so moving the GraphicsCALC call
' later would scale by the previous figure's extent. KIWAKUTUME subtracts Y so model Y points up,
' while RYUSEI and NUKI add Y so positive model Y points down on screen.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
#Region "KIWAKUTUME"
    ''' <summary>
    ''' Draws a frame outline with dash-dot X and Y axes through the model origin, an inner polyline
    ''' labelled A' to D', and a second polyline rising from the base line.
    ''' </summary>
    Private Sub KIWAKUTUME(ByVal KIT As System.Drawing.Graphics)
        Dim MYPEN As Pen

        ' The extent runs from the leftmost point X(9) to X(7) and from Y(20) up to Y(7).
        XMAX = X(7) - X(9)
        YMAX = Y(7) - Y(20)
        GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5
        ' Places the model origin so that a point at X = -|X(9)| lands on PLANX1. For example,
        ' X(9) = -2, SSCALE = 40 and PLANX1 = 50 put the origin at 130 and point 1 at 50.
        LINEX(3) = PLANX1 + (Math.Abs(X(9)) + 0) * SSCALE
        LINEY(3) = PLANY1 + (Math.Abs(Y(7)) + 0) * SSCALE

        ' Y is subtracted because screen y grows downward, so model points above the origin are
        ' drawn higher.
        LINEX(1) = LINEX(3) + X(9) * SSCALE
        LINEY(1) = LINEY(3) - Y(9) * SSCALE
        LINEX(2) = LINEX(3) + X(8) * SSCALE
        LINEY(2) = LINEY(3) - Y(8) * SSCALE

        LINEX(6) = LINEX(3) + X(3) * SSCALE
        LINEY(6) = LINEY(3) - Y(3) * SSCALE

        LINEX(9) = LINEX(3) + X(1) * SSCALE
        LINEY(9) = LINEY(3) - Y(1) * SSCALE
        LINEX(10) = LINEX(3) + X(2) * SSCALE
        LINEY(10) = LINEY(3) - Y(2) * SSCALE
        LINEX(11) = LINEX(3) + X(5) * SSCALE
        LINEY(11) = LINEY(3) - Y(5) * SSCALE

        ' Point 12 sits inward from point 9 by D(141) plus half of D(135), and point 15 mirrors it
        ' inward from point 10. Points 13 and 14 are offset by D(142) less D(158), D(138) and
        ' D(135).
        LINEX(12) = LINEX(3) + (D(141) + D(135) / 2) * SSCALE
        LINEY(12) = LINEY(9)
        LINEX(13) = LINEX(12)
        LINEY(13) = LINEY(12) + (D(142) - (D(158) + D(138) + D(135))) * SSCALE

        LINEX(15) = LINEX(10) - (D(141) + D(135) / 2) * SSCALE
        LINEY(15) = LINEY(10)
        LINEX(14) = LINEX(15)
        LINEY(14) = LINEY(13)
        LINEX(17) = LINEX(3) + X(7) * SSCALE
        LINEY(17) = LINEY(3) - Y(7) * SSCALE
        LINEX(18) = LINEX(3) + X(4) * SSCALE
        LINEY(18) = LINEY(3) - Y(4) * SSCALE
        LINEX(19) = LINEX(3) + X(1) * SSCALE
        LINEY(19) = LINEY(3) - Y(1) * SSCALE

        ' Points 20 to 23 form a second path: up D(158) from the base at point 12's x, across to
        ' point 15's x, then to point 6's height.
        LINEX(20) = LINEX(12)
        LINEY(20) = LINEY(3)
        LINEX(21) = LINEX(20)
        LINEY(21) = LINEY(20) - D(158) * SSCALE
        LINEX(22) = LINEX(15)
        LINEY(22) = LINEY(21)
        LINEX(23) = LINEX(14)
        LINEY(23) = LINEY(6)

        MYPEN = New Pen(Color.Black)
        MYPEN.DashStyle = Drawing2D.DashStyle.DashDot
        ' The X axis runs 40 px past point 17 and the Y axis ends 15 px above it, leaving room for
        ' the axis letters drawn next.
        KIT.DrawLine(MYPEN, LINEX(3), LINEY(3), LINEX(17) + 40, LINEY(3))
        KIT.DrawLine(MYPEN, LINEX(3), LINEY(3), LINEX(3), LINEY(17) - 15)
        MYPEN.Dispose()
        KIT.DrawString("X", FONTAP, Brushes.Black, LINEX(17) + 20, LINEY(3) + 8)
        KIT.DrawString("Y", FONTAP, Brushes.Black, LINEX(3) - 12, LINEY(17) - 18)

        ' Outline order is 1-2-3-6-10-9-3, followed by the members 18 to 17, 18 to 10 and 10 to
        ' 11.
        KIT.DrawLine(Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
        KIT.DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
        KIT.DrawLine(Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
        KIT.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
        KIT.DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
        KIT.DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))

        KIT.DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
        KIT.DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
        KIT.DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))

        For I = 12 To 14 Step 1
            KIT.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next I
        For I = 20 To 22 Step 1
            KIT.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next I

        KIT.DrawString("A'", FONTAP, Brushes.Black, LINEX(12) + 4, LINEY(12) - 16)
        KIT.DrawString("B'", FONTAP, Brushes.Black, LINEX(13) + 4, LINEY(13) - 16)
        KIT.DrawString("C'", FONTAP, Brushes.Black, LINEX(14) - 16, LINEY(14) - 16)
        KIT.DrawString("D'", FONTAP, Brushes.Black, LINEX(15) - 16, LINEY(15) - 16)
    End Sub
#End Region
    ''' <summary>
    ''' 図の縮尺：XMAX×YMAX (m) の図が PLANSIZEX×PLANSIZEY の枠に収まる SSCALE を求める。図は
    ''' 呼出し側が PLANX1, PLANY1 を基点に置く。
    ''' </summary>
    Private Sub GraphicsCALC()
        ' Taking the smaller ratio keeps both sides inside the box. PLANSIZEX 400, PLANSIZEY 200,
        ' XMAX 10 and YMAX 4 give ratios of 40 and 50, so SSCALE is 40 and the figure spans 400 by
        ' 160.
        SSCALE = Math.Min(PLANSIZEX / XMAX, PLANSIZEY / YMAX)
    End Sub
    ''' <summary>
    ''' Draws a span between supports A and B with a closed figure through point 26, a dimension
    ''' line labelled from D(155), an X arrow and a rotated q label.
    ''' </summary>
    Private Sub RYUSEI(ByVal RYU As System.Drawing.Graphics)
        Dim MYPEN As Pen

        XMAX = X(22) - X(21)
        YMAX = Math.Abs(Y(23)) + Y(25)
        GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5

        ' The origin is offset by |X(21)| and |Y(23)| so the figure's extreme points land on
        ' PLANX1 and PLANY1.
        LINEX(24) = PLANX1 + (Math.Abs(X(21)) + 0) * SSCALE
        LINEY(24) = PLANY1 + (Math.Abs(Y(23)) + 0) * SSCALE

        LINEX(25) = LINEX(24) + X(22) * SSCALE
        LINEY(25) = LINEY(24) + Y(22) * SSCALE
        LINEX(26) = LINEX(24) + X(23) * SSCALE
        LINEY(26) = LINEY(24) + Y(23) * SSCALE

        ' Points 27 and 30 copy 24 and 25 so that the single loop below draws the continuous path
        ' 24-25-26-24-28-29-25.
        LINEX(27) = LINEX(24)
        LINEY(27) = LINEY(24)
        LINEX(28) = LINEX(24) + X(24) * SSCALE
        LINEY(28) = LINEY(24) + Y(24) * SSCALE
        LINEX(29) = LINEX(24) + X(25) * SSCALE
        LINEY(29) = LINEY(24) + Y(25) * SSCALE

        LINEX(30) = LINEX(25)
        LINEY(30) = LINEY(25)

        LINEX(31) = LINEX(24) + X(26) * SSCALE
        LINEY(31) = LINEY(24) + Y(26) * SSCALE
        LINEX(32) = LINEX(24) + X(27) * SSCALE
        LINEY(32) = LINEY(24) + Y(27) * SSCALE

        MYPEN = New Pen(Color.Black)
        For I = 24 To 29 Step 1
            RYU.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next I
        RYU.DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(32), LINEY(32))

        ' Each support is a triangle with its tip on the point and a 10 px base 10 px below it.
        RYU.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) - 5, LINEY(24) + 10)
        RYU.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + 5, LINEY(24) + 10)
        RYU.DrawLine(Pens.Black, LINEX(24) - 5, LINEY(24) + 10, LINEX(24) + 5, LINEY(24) + 10)

        RYU.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - 5, LINEY(25) + 10)
        RYU.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) + 5, LINEY(25) + 10)
        RYU.DrawLine(Pens.Black, LINEX(25) - 5, LINEY(25) + 10, LINEX(25) + 5, LINEY(25) + 10)

        X1 = 4
        Y1 = 2
        ' Arrowheads are two 4 by 2 px strokes. Barbs to the right make a left-pointing tip at 28,
        ' and barbs to the left make right-pointing tips at 29 and 32.
        RYU.DrawLine(Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) - Y1)
        RYU.DrawLine(Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) + Y1)
        RYU.DrawLine(Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) - Y1)
        RYU.DrawLine(Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) + Y1)
        RYU.DrawLine(Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) - Y1)
        RYU.DrawLine(Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) + Y1)
        RYU.DrawString("A", FONTAP, Brushes.Black, LINEX(24) - 16, LINEY(24) + 10)
        RYU.DrawString("B", FONTAP, Brushes.Black, LINEX(25) + 4, LINEY(25) + 10)

        TBNO = "L = " + Format(D(155), "##0.000") + " m"
        RYU.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(28) + LINEX(29)) / 2, LINEY(28) - 16, stringFormat01)
        RYU.DrawString("X", FONTAP, Brushes.Black, LINEX(32) + 2, LINEY(32) - 10)

        ' D(1) = 1 selects tf/m; any other value gives kN/m.
        If D(1) = 1 Then
            TBNO = "q = " + Format(C(60), "##0.0000") + " tf/m"
        Else
            TBNO = "q = " + Format(C(60), "##0.0000") + " kN/m"
        End If
        LINE1 = RYU.MeasureString(TBNO, FONTAP).Width
        ' After the -90 degree turn, text runs upward from the new origin. Shifting the origin
        ' down by half the text width centres the label on the midpoint of points 25 and 26. With
        ' a width of 60 and a midpoint of 100, the text spans 70 to 130, 8 px right of point 26.
        RYU.TranslateTransform(LINEX(26) + 8, (LINEY(25) + LINEY(26)) / 2 + LINE1 / 2)
        RYU.RotateTransform(-90.0F)
        RYU.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        ' Resetting keeps the translation and rotation from affecting later drawing on the same
        ' Graphics.
        RYU.ResetTransform()
    End Sub
    ''' <summary>
    ''' Draws a span between supports C and D with C(70) point loads, a length dimension from C(78)
    ''' and a spacing dimension from C(70) and D(157).
    ''' </summary>
    Private Sub NUKI(ByVal NU As System.Drawing.Graphics)
        Dim MYPEN As Pen

        XMAX = X(31) - X(30)
        YMAX = Math.Abs(Y(38)) + Y(34)
        GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5

        LINEX(40) = PLANX1 + (Math.Abs(X(30)) + 0) * SSCALE
        LINEY(40) = PLANY1 + (Math.Abs(Y(38)) + 0) * SSCALE

        LINEX(41) = LINEX(40) + X(31) * SSCALE
        LINEY(41) = LINEY(40) + Y(31) * SSCALE

        ' Shifts points 32 to 37 by 0.1 m before mapping; the shifted values stay in the shared Y
        ' array after the method returns.
        For I = 32 To 37 Step 1
            Y(I) = Y(I) + 0.1
        Next I

        LINEX(42) = LINEX(40) + X(35) * SSCALE
        LINEY(42) = LINEY(40) + Y(35) * SSCALE
        LINEX(43) = LINEX(40) + X(34) * SSCALE
        LINEY(43) = LINEY(40) + Y(34) * SSCALE
        LINEX(44) = LINEX(40) + X(32) * SSCALE
        LINEY(44) = LINEY(40) + Y(32) * SSCALE
        LINEX(45) = LINEX(40) + X(33) * SSCALE
        LINEY(45) = LINEY(40) + Y(33) * SSCALE
        LINEX(46) = LINEX(40) + X(36) * SSCALE
        LINEY(46) = LINEY(40) + Y(36) * SSCALE

        LINEX(47) = LINEX(40) + X(37) * SSCALE
        LINEY(47) = LINEY(40) + Y(37) * SSCALE

        ' Load points start at LINEX index 48 and read X and Y from index 38 on, so LINEX needs at
        ' least 48 + C(70) entries and X, Y at least 38 + C(70). Each load is offset 0.2 m further
        ' in Y. When C(70) is 0, this loop and the load loop below draw nothing.
        J = 48
        For I = 0 To C(70) - 1 Step 1
            LINEX(J) = LINEX(40) + X(I + 38) * SSCALE
            LINEY(J) = LINEY(40) + (Y(I + 38) + 0.2) * SSCALE
            J = J + 1
        Next

        MYPEN = New Pen(Color.Black)

        ' Draws segments 40-41, 41-42, 42-43, 43-44 and 44-45. The next lines add 40 to 44 and the
        ' X arrow 46-47.
        For I = 40 To 44 Step 1
            NU.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next I
        NU.DrawLine(Pens.Black, LINEX(40), LINEY(40), LINEX(44), LINEY(44))
        NU.DrawLine(Pens.Black, LINEX(46), LINEY(46), LINEX(47), LINEY(47))

        NU.DrawLine(Pens.Black, LINEX(40), LINEY(40), LINEX(40) - 5, LINEY(40) + 10)
        NU.DrawLine(Pens.Black, LINEX(40), LINEY(40), LINEX(40) + 5, LINEY(40) + 10)
        NU.DrawLine(Pens.Black, LINEX(40) - 5, LINEY(40) + 10, LINEX(40) + 5, LINEY(40) + 10)

        NU.DrawLine(Pens.Black, LINEX(41), LINEY(41), LINEX(41) - 5, LINEY(41) + 10)
        NU.DrawLine(Pens.Black, LINEX(41), LINEY(41), LINEX(41) + 5, LINEY(41) + 10)
        NU.DrawLine(Pens.Black, LINEX(41) - 5, LINEY(41) + 10, LINEX(41) + 5, LINEY(41) + 10)

        X1 = 4
        Y1 = 2
        NU.DrawLine(Pens.Black, LINEX(43), LINEY(43), LINEX(43) + X1, LINEY(43) - Y1)
        NU.DrawLine(Pens.Black, LINEX(43), LINEY(43), LINEX(43) + X1, LINEY(43) + Y1)
        NU.DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) - Y1)
        NU.DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) + Y1)
        NU.DrawLine(Pens.Black, LINEX(44), LINEY(44), LINEX(44) + X1, LINEY(44) - Y1)
        NU.DrawLine(Pens.Black, LINEX(44), LINEY(44), LINEX(44) + X1, LINEY(44) + Y1)
        NU.DrawLine(Pens.Black, LINEX(45), LINEY(45), LINEX(45) - X1, LINEY(45) - Y1)
        NU.DrawLine(Pens.Black, LINEX(45), LINEY(45), LINEX(45) - X1, LINEY(45) + Y1)
        NU.DrawLine(Pens.Black, LINEX(47), LINEY(47), LINEX(47) - X1, LINEY(47) - Y1)
        NU.DrawLine(Pens.Black, LINEX(47), LINEY(47), LINEX(47) - X1, LINEY(47) + Y1)

        X1 = 2
        Y1 = 4
        J = 48
        ' Each load is a vertical line from its point to the span level LINEY(40), with a 2 by 4
        ' px arrowhead whose tip sits on the span.
        For I = 0 To C(70) - 1
            NU.DrawLine(Pens.Black, LINEX(J), LINEY(J), LINEX(J), LINEY(40))
            NU.DrawLine(Pens.Black, LINEX(J), LINEY(40), LINEX(J) - X1, LINEY(40) - Y1)
            NU.DrawLine(Pens.Black, LINEX(J), LINEY(40), LINEX(J) + X1, LINEY(40) - Y1)
            ' Labels count from P0, so the last one is P followed by C(70) - 1.
            TBNO = "P" + Format(I, "##0")
            NU.DrawString(TBNO, FONTMP, Brushes.Black, LINEX(J) - 12, LINEY(J) - 16)
            J = J + 1
        Next

        NU.DrawString("C", FONTAP, Brushes.Black, LINEX(40) - 16, LINEY(40) + 10)
        NU.DrawString("D", FONTAP, Brushes.Black, LINEX(41) + 4, LINEY(41) + 10)

        TBNO = "L = " + Format(C(78), "##0.000") + " m"
        NU.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(42) + LINEX(43)) / 2, LINEY(42) - 16, stringFormat01)
        NU.DrawString("X", FONTAP, Brushes.Black, LINEX(47) + 2, LINEY(47) - 10)

        ' The label gives C(70) - 1 intervals at D(157) m; 5 loads at 1.5 give "4 @ 1.500".
        TBNO = Format((C(70) - 1), "##0") + " @ " + Format(D(157), "##0.000")
        LINE1 = NU.MeasureString(TBNO, FONTAP).Width
        NU.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(44) + LINEX(45)) / 2, LINEY(44) - 16, stringFormat01)

    End Sub

End Class
