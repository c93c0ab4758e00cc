' Draws two fixed pixel-layout figures onto a caller-supplied Graphics. Each shows an outlined
' block with a dash-dot centerline, a marker at its top-left corner (dot, H and V arrows, an M
' arc), a dimension labelled e, and a bottom dimension labelled with C(49) in metres. Each routine
' first writes its node coordinates into the shared LINEX/LINEY arrays, then draws segments
' between numbered nodes. Every call overwrites those slots, so nothing may rely on values they
' held before.
Imports Microsoft.VisualBasic.FileIO
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

#Region "SANKAKU・TENTO"

    ''' <summary>
    ''' Draws the variant whose lower part is cut by a sloped edge, adding a qmax label and an X
    ''' dimension to the common marker and dimensions.
    ''' </summary>
    Private Sub SANKAKU(ByVal SAN As System.Drawing.Graphics)

        L1 = 0.5
        L2 = 1.0
        L3 = 1.5
        'V
        LINEX(1) = 180 : LINEY(1) = 180
        'H
        LINEX(2) = 180 : LINEY(2) = 240
        ' Nodes 1 to 4 form the upper outline, drawn as an open path: left side, bottom edge at
        ' y=240, right side, with no top edge.
        LINEX(3) = 380 : LINEY(3) = 240
        LINEX(4) = 380 : LINEY(4) = 180
        'B
        LINEX(5) = 180 : LINEY(5) = 290
        LINEX(6) = 180 : LINEY(6) = 340
        LINEX(7) = 380 : LINEY(7) = 340
        LINEX(8) = 330 : LINEY(8) = 240
        'VC
        LINEX(9) = 280 : LINEY(9) = 170
        ' The centerline at x=280 runs from y=170 to 350, past the outline's 180 to 340.
        LINEX(10) = 280 : LINEY(10) = 350
        'C
        LINEX(11) = 280 : LINEY(11) = 190
        LINEX(12) = 250 : LINEY(12) = 190
        ' Nodes 11 and 12 bound the e dimension at y=190; node 13 drops from node 12 to the edge
        ' at y=240.
        LINEX(13) = 250 : LINEY(13) = 240

        LINEX(14) = 180 : LINEY(14) = 315
        ' The X dimension sits at y=315, between the sloped edge and the bottom line.
        LINEX(15) = 330 : LINEY(15) = 315

        With SAN
            Dim PENYR As New Pen(Color.Black)
            PENYR.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .DrawLine(PENYR, LINEX(9), LINEY(9), LINEX(10), LINEY(10))

            Dim PEN1 As New Pen(Color.Black)
            ' I+1 reaches node 4, so the loop draws segments 1-2, 2-3 and 3-4.
            For I = 1 To 3
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            ' Only 5-6 and 6-7 are drawn here; node 8 belongs to the slope, so the lower outline
            ' is closed by the separate 7-3 and 2-5 segments below.
            For I = 5 To 6
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(5), LINEY(5))
            .DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(8), LINEY(8))

            .DrawLine(Pens.Black, LINEX(14), LINEY(14), LINEX(15), LINEY(15))

            .DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(15), LINEY(15))

            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(12), LINEY(12))

            ' Flat arrowheads, e.g. at node 6 (180,340) the strokes end at (184,338) and
            ' (184,342), pointing left.
            X1 = 4 : Y1 = 2
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)

            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) - Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) - Y1)
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) + Y1)

            .DrawLine(Pens.Black, LINEX(14), LINEY(14), LINEX(14) + X1, LINEY(14) - Y1)
            .DrawLine(Pens.Black, LINEX(14), LINEY(14), LINEX(14) + X1, LINEY(14) + Y1)
            .DrawLine(Pens.Black, LINEX(15), LINEY(15), LINEX(15) - X1, LINEY(15) - Y1)
            .DrawLine(Pens.Black, LINEX(15), LINEY(15), LINEX(15) - X1, LINEY(15) + Y1)

            ' An 8x8 dot centered on node 2, drawn from (176,236).
            .FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)

            X1 = 8 : Y1 = 4
            ' H shaft from (180,238) to (210,238), with its head at the node end pointing left,
            ' strokes to (188,234) and (188,242).
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)

            X1 = 4 : Y1 = 8
            ' V shaft from (178,210) down to (178,240), head pointing down at the node.
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)

            ' GDI+ angles run clockwise from the x-axis, so a sweep from 180 to 360 is the upper
            ' half of a 32-pixel circle around node 2, with its arrowhead at (196,240).
            .DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)

            ' The arrowhead reuses X1=4 and Y1=8 from the V arrow, so it points down at node 13.
            ' Moving this block or changing those values changes its shape.
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(13), LINEY(13))
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)

            .DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            .DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            .DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)

            .DrawString("e", FONTAP, Brushes.Black, (LINEX(11) + LINEX(12)) / 2, LINEY(12) - 16, stringFormat01)

            ' With nodes 2 and 5 at y=240 and 290, the label's y is 257.
            .DrawString("qmax", FONTAP, Brushes.Black, LINEX(1) - 4, (LINEY(2) + LINEY(5)) / 2 - 8, stringFormat02)

            .DrawString("X", FONTAP, Brushes.Black, (LINEX(14) + LINEX(15)) / 2, (LINEY(14) + LINEY(15)) / 2 - 16, stringFormat01)

            ' Format "##0.000" keeps three decimals and at least one integer digit, e.g. 12.3456
            ' gives "B = 12.346 m" and 0.75 gives "B = 0.750 m".
            TBNO = "B = " + Format(C(49), "##0.000") + " m"
            .DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)

            ' Pens.Black and Brushes.Black are shared system objects; only the pens created here
            ' are disposed.
            PENYR.Dispose()
            PEN1.Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Draws the rectangular variant, which has no slope, qmax label or X dimension.
    ''' </summary>
    Private Sub TENTO(ByVal TEN As System.Drawing.Graphics)

        L1 = 0.5
        L2 = 1.0
        L3 = 1.5
        'V
        LINEX(1) = 180 : LINEY(1) = 180
        'H
        LINEX(2) = 180 : LINEY(2) = 240
        LINEX(3) = 380 : LINEY(3) = 240
        LINEX(4) = 380 : LINEY(4) = 180
        'B
        LINEX(5) = 180 : LINEY(5) = 240
        LINEX(6) = 180 : LINEY(6) = 290
        LINEX(7) = 380 : LINEY(7) = 290
        ' Nodes 5 and 8 coincide with nodes 2 and 3, so the lower rectangle shares the upper
        ' block's bottom edge and needs only three sides.
        LINEX(8) = 380 : LINEY(8) = 240
        'VC
        LINEX(9) = 280 : LINEY(9) = 170
        ' The centerline stops at y=300, just below the rectangle's bottom at 290.
        LINEX(10) = 280 : LINEY(10) = 300
        'C
        LINEX(11) = 280 : LINEY(11) = 190
        LINEX(12) = 250 : LINEY(12) = 190
        LINEX(13) = 250 : LINEY(13) = 240

        With TEN
            Dim PENYR As New Pen(Color.Black)
            PENYR.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .DrawLine(PENYR, LINEX(9), LINEY(9), LINEX(10), LINEY(10))

            Dim PEN1 As New Pen(Color.Black)
            For I = 1 To 3
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            For I = 5 To 7
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(12), LINEY(12))

            ' These arrowheads sit on the rectangle's bottom edge at y=290, so the B dimension
            ' coincides with that edge.
            X1 = 4 : Y1 = 2
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)

            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) - Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) - Y1)
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) + Y1)

            .FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)

            X1 = 8 : Y1 = 4
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)

            X1 = 4 : Y1 = 8
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)

            .DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)

            ' As in SANKAKU, this arrowhead depends on X1=4 and Y1=8 left by the V arrow.
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(13), LINEY(13))
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)

            .DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            .DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            .DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)

            .DrawString("e", FONTAP, Brushes.Black, (LINEX(11) + LINEX(12)) / 2, LINEY(12) - 16, stringFormat01)

            ' The label is centered at x=280, with y=274, which is 16 pixels above the bottom
            ' edge.
            TBNO = "B = " + Format(C(49), "##0.000") + " m"
            .DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)

            PENYR.Dispose()
            PEN1.Dispose()
        End With

    End Sub

#End Region


End Class
