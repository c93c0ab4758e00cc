' Draws explanatory figures on a supplied Graphics surface using shared coordinate arrays LINEX
' and LINEY, the shared font FONTAP and the result array C. ANTEI assigns fixed coordinates to
' points 1 to 8 and draws two stacked outlines with force symbols. ZAHYOU draws dash-dot axes from
' point 3. GDOATU and SDOATU first derive points 23, 26 and 27 from points 6, 10, 12, 13 and 14,
' then draw the height dimensions and a resultant arrow labelled with C values. Points 6 and 10 to
' 17 must already be set when those two are called; ANTEI writes point 6, so what they read
' depends on which code assigned it last.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D

Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
    Private Sub GDOATU(ByVal GDA As System.Drawing.Graphics)

        LINEX(26) = LINEX(13) - 24 : LINEY(26) = LINEY(14)  'TG(Su)
        ' Point 27 sits two-thirds of the way from point 12 to point 13 in Y, so the Yp dimension
        ' spans from there to point 26, matching the H/3 label drawn below.
        LINEX(27) = LINEX(26) : LINEY(27) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3      'HB
        LINEY(23) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3      'EPsb

        ' Interpolates along the line from point 6 to point 10 to find its X at height LINEY(23).
        ' For example, with point 6 at (180, 290), point 10 at (230, 90) and LINEY(23) = 190: 180
        ' + 100 * 50 / 200 = 205. Points 6 and 10 must differ in Y.
        LINEX(23) = CInt(LINEX(6) + (LINEY(6) - LINEY(23)) * (LINEX(10) - LINEX(6)) / (LINEY(6) - LINEY(10)))             'EPg=0.00

        Dim PE1 As New System.Drawing.Pen(System.Drawing.Color.Black)
        With GDA
            For I = 11 To 13
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(14), LINEY(14))

            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(27), LINEY(27))
            .DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(27), LINEY(27))
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))

            X1 = 2 : Y1 = 4
            ' X1 = 2 and Y1 = 4 give narrow arrowheads, tip on the point, wings 4 px above or
            ' below it, closing each vertical dimension line at both ends.
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) - X1, LINEY(26) - Y1)
            .DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) + X1, LINEY(26) - Y1)
            .DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) - X1, LINEY(27) + Y1)
            .DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) + X1, LINEY(27) + Y1)

            TBNO = "H = " + Format(H1, "##0.000") + " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            ' Rotating by -90 makes the text run upward from the origin. Starting half the
            ' measured width below the midpoint therefore centres the label on the dimension, 16
            ' px to its left.
            .TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + LINE1 / 2)
            .RotateTransform(-90.0)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            ' Clears the shift and rotation, including any transform the caller had set, so later
            ' draws use plain coordinates.
            .ResetTransform()

            TBNO = "Yp = " + Format(H1 / 3, "##0.000") + " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            .TranslateTransform(LINEX(27) - 16, (LINEY(27) + LINEY(26)) / 2 + LINE1 / 2)
            .RotateTransform(-90.0)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()


            X1 = 4 : Y1 = 2
            ' Both arrows end at point 23: a 20 px horizontal shaft to the right and a 20 px
            ' vertical shaft upward. Their heads are swapped between X1 and Y1 so each points into
            ' the point.
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)
            X1 = 2 : Y1 = 4
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

            ' D(1) = 1 selects tf as the unit label and any other value selects kN. The numbers
            ' printed are the same sums either way.
            If D(1) = 1 Then
                DAT1 = "PH= " + Format(C(8) + C(10), "#,##0.000") + " tf"           'PF
                DAT2 = "Pv= " + Format(C(11) + C(13), "#,##0.000") + " tf"          'PF.V
            Else
                DAT1 = "PH= " + Format(C(8) + C(10), "#,##0.000") + " kN"           'PF
                DAT2 = "Pv= " + Format(C(11) + C(13), "#,##0.000") + " kN"          'PF.V
            End If
            .DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
            .DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)
        End With
        PE1.Dispose()

    End Sub
    Private Sub SDOATU(ByVal SDA As System.Drawing.Graphics)

        LINEX(26) = LINEX(13) - 24 : LINEY(26) = LINEY(14)  'TG(Su)
        LINEX(27) = LINEX(26)
        ' Here the arrow point is at mid-height, matching the H/2 label. CInt rounds halves to
        ' even, so with LINEY(12) = 100 and LINEY(13) = 201 the result is 150, not 151.
        LINEY(27) = CInt(LINEY(12) + (LINEY(13) - LINEY(12)) / 2)
        LINEY(23) = CInt(LINEY(12) + (LINEY(13) - LINEY(12)) / 2)

        LINEX(23) = CInt(LINEX(6) + (LINEY(6) - LINEY(23)) * (LINEX(10) - LINEX(6)) / (LINEY(6) - LINEY(10)))             'EPg=0.00

        Dim PE1 As New System.Drawing.Pen(System.Drawing.Color.Black)
        Dim HA6 As New HatchBrush(HatchStyle.Vertical, Color.Black, Color.White)
        With SDA
            For I = 11 To 13
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(14), LINEY(14))

            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(27), LINEY(27))
            .DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(27), LINEY(27))
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))

            ' The hatched strip is 16 px tall, with its bottom 10 px above LINEY(17). It runs from
            ' LINEX(18) to LINEX(17), so LINEX(17) must exceed LINEX(18) for a positive width.
            .FillRectangle(HA6, LINEX(18), LINEY(17) - 26, LINEX(17) - LINEX(18), 16)    'jyunnkaisennR
            .DrawRectangle(PE1, LINEX(18), LINEY(17) - 26, LINEX(17) - LINEX(18) - 0, 16)    'jyunnkaisennR
            .DrawString("q", FONTAP, Brushes.Black, (LINEX(18) + LINEX(17)) / 2, LINEY(17) - 50, stringFormat01)   'ShadP

            X1 = 2 : Y1 = 4
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) - X1, LINEY(26) - Y1)
            .DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) + X1, LINEY(26) - Y1)
            .DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) - X1, LINEY(27) + Y1)
            .DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) + X1, LINEY(27) + Y1)

            TBNO = "H = " + Format(H1, "##0.000") + " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            .TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + LINE1 / 2)
            .RotateTransform(-90.0)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            TBNO = "Yq = " + Format(H1 / 2, "##0.000") + " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            .TranslateTransform(LINEX(27) - 16, (LINEY(27) + LINEY(26)) / 2 + LINE1 / 2)
            .RotateTransform(-90.0)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            X1 = 4 : Y1 = 2
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)

            X1 = 2 : Y1 = 4
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

            If D(1) = 1 Then
                ' Shows the single values C(9) and C(12) rather than the sums used by GDOATU.
                DAT1 = "PH= " + Format(C(9), "#,##0.000") + " tf"           'PF
                DAT2 = "Pv= " + Format(C(12), "#,##0.000") + " tf"          'PF.V
            Else
                DAT1 = "PH= " + Format(C(9), "#,##0.000") + " kN"           'PF
                DAT2 = "Pv= " + Format(C(12), "#,##0.000") + " kN"          'PF.V
            End If
            .DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
            .DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)
        End With
        PE1.Dispose()
        ' Both the pen and the hatch brush are created per call and released here.
        HA6.Dispose()

    End Sub
    Private Sub ZAHYOU(ByVal ZA As System.Drawing.Graphics)

        '座標軸

        Dim SE1 As New System.Drawing.Pen(System.Drawing.Color.Black)
        SE1.DashStyle = Drawing2D.DashStyle.DashDot

        With ZA
            ' The X axis starts at point 3 and ends 40 px beyond LINEX(17). The Y axis rises to 20
            ' px above LINEY(17), so point 17 must be set before this call.
            .DrawLine(SE1, LINEX(3), LINEY(3), LINEX(17) + 40, LINEY(3))
            .DrawLine(SE1, LINEX(3), LINEY(3), LINEX(3), LINEY(17) - 20)
            .DrawString("X", FONTAP, Brushes.Black, LINEX(17) + 40, LINEY(3) + 8)
            .DrawString("Y", FONTAP, Brushes.Black, LINEX(3) - 12, LINEY(17) - 28)
        End With
        SE1.Dispose()
    End Sub
    Private Sub ANTEI(ByVal AN As System.Drawing.Graphics)

        L1 = 0.5 : L2 = 1.0 : L3 = 1.5
        ' Fixed figure: two 200 px wide boxes, the upper 60 px tall and the lower 50 px tall.
        ' Points 2 and 5 coincide, as do points 3 and 8.
        LINEX(1) = 180 : LINEY(1) = 180
        LINEX(2) = 180 : LINEY(2) = 240
        LINEX(3) = 380 : LINEY(3) = 240
        LINEX(4) = 380 : LINEY(4) = 180

        LINEX(5) = 180 : LINEY(5) = 240
        LINEX(6) = 180 : LINEY(6) = 290
        LINEX(7) = 380 : LINEY(7) = 290
        LINEX(8) = 380 : LINEY(8) = 240
        Dim PE1 As New System.Drawing.Pen(System.Drawing.Color.Black)
        With AN
            ' Each loop draws three sides, from point 1 to 4 and from point 5 to 8. The upper box
            ' stays open at the top, and the lower box uses the upper box's bottom edge as its
            ' top.
            For I = 1 To 3
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I
            For I = 5 To 7
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            'support
            X1 = 4 : Y1 = 2
            ' Short wing pairs at the lower corners, pointing inward: point 6 opens to the right
            ' and point 7 to the left.
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)

            .FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)
            X1 = 8 : Y1 = 4

            ' The horizontal arrow is drawn 2 px above point 2 and has its head on the left end.
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)        'H
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)        'H
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)        'H

            X1 = 4 : Y1 = 8
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))          'v
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)    'v
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)    'v
            ' Start angle 180 with sweep 180 traces the upper half of a 16 px radius circle around
            ' point 2. The head added next sits at its right end.
            .DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)               'M
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)    'M
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)    'M

            .DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            .DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            .DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)
            TBNO = "B = " + Format(C(49), "##0.000") + " m"
            ' With the fixed points, the B label is placed at x = (180 + 380) / 2 = 280 and y =
            ' 290 - 16 = 274, just above the bottom edge.
            .DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)

        End With
        PE1.Dispose()
    End Sub
End Class
