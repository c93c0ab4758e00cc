' Draws three explanatory figures onto a Graphics surface supplied by the caller. ZYOUSAIDO and
' ZYOUSAI follow one pattern: they set XMAX and YMAX from entries of X and Y, call GraphicsCALC,
' then turn X and Y entries into pixel points in the shared LINEX/LINEY arrays, anchored at
' LINEX(3)/LINEY(3), and join them with lines; ZYOUSAI also adds a hatched strip labelled q.
' DAIKEI ignores X and Y and lays out fixed pixel positions for a base with a trapezoid below it,
' force arrows and a width caption formatted from C(49). All three overwrite the same form-level
' fields (LINEX, LINEY, L1 to L3, X1, Y1), so each routine assigns every entry it draws before
' drawing it.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Outline figure with corner labels B, D, E and F. XMAX and YMAX must be set before
    ''' GraphicsCALC runs, because the SSCALE, PLANX1 and PLANY1 read afterwards feed every pixel
    ''' position below.
    ''' </summary>
    Private Sub ZYOUSAIDO(ByVal ZY As System.Drawing.Graphics)
        ' The extents get 0.5 added in X and 2.0 in Y on top of the span between the extreme
        ' entries, which leaves margin around the figure.
        XMAX = X(7) - X(9) + 0.5
        YMAX = Y(7) - Y(20) + 2.0
        Call GraphicsCALC()
        L1 = 0.5 : L2 = 1.0 : L3 = 1.5
        ' Point B is placed so that point 1 lands L1*SSCALE pixels right of PLANX1. For example,
        ' with X(9) = -2, SSCALE = 20 and PLANX1 = 10, LINEX(3) = 10 + 2.5*20 = 60 and LINEX(1) =
        ' 60 - 40 = 20.
        LINEX(3) = PLANX1 + (System.Math.Abs(X(9)) + L1) * SSCALE
        LINEY(3) = PLANY1 + (System.Math.Abs(Y(7)) + L3) * SSCALE
        ' Each point is LINEX(3)/LINEY(3) plus a scaled offset. Y is subtracted because screen Y
        ' grows downward, so a larger Y entry is drawn higher.
        LINEX(1) = LINEX(3) + X(9) * SSCALE : LINEY(1) = LINEY(3) - Y(9) * SSCALE
        LINEX(2) = LINEX(3) + X(8) * SSCALE : LINEY(2) = LINEY(3) - Y(8) * SSCALE
        LINEX(4) = LINEX(3) + X(19) * SSCALE : LINEY(4) = LINEY(3) - Y(19) * SSCALE
        LINEX(5) = LINEX(3) + X(20) * SSCALE : LINEY(5) = LINEY(3) - Y(20) * SSCALE
        LINEX(6) = LINEX(3) + X(3) * SSCALE : LINEY(6) = LINEY(3) - Y(3) * SSCALE
        LINEX(7) = LINEX(3) + X(13) * SSCALE : LINEY(7) = LINEY(3) - Y(13) * SSCALE
        LINEX(8) = LINEX(3) + X(14) * SSCALE : LINEY(8) = LINEY(3) - Y(14) * SSCALE
        LINEX(9) = LINEX(3) + X(1) * SSCALE : LINEY(9) = LINEY(3) - Y(1) * SSCALE
        LINEX(10) = LINEX(3) + X(2) * SSCALE : LINEY(10) = LINEY(3) - Y(2) * SSCALE
        LINEX(11) = LINEX(3) + X(5) * SSCALE : LINEY(11) = LINEY(3) - Y(5) * SSCALE

        ' Points 12 and 13 get an extra fixed shift of 48 pixels to the right that does not scale
        ' with SSCALE.
        LINEX(12) = LINEX(3) + X(15) * SSCALE + 48.0 : LINEY(12) = LINEY(3) - Y(15) * SSCALE
        LINEX(13) = LINEX(3) + X(16) * SSCALE + 48.0 : LINEY(13) = LINEY(3) - Y(16) * SSCALE
        LINEX(14) = LINEX(3) + X(17) * SSCALE : LINEY(14) = LINEY(3) - Y(17) * SSCALE
        LINEX(15) = LINEX(11) : LINEY(15) = LINEY(11)


        LINEX(16) = LINEX(3) + X(18) * SSCALE : LINEY(16) = LINEY(3) - Y(18) * SSCALE
        LINEX(17) = LINEX(3) + X(7) * SSCALE : LINEY(17) = LINEY(3) - Y(7) * SSCALE
        LINEX(18) = LINEX(3) + X(4) * SSCALE : LINEY(18) = LINEY(3) - Y(4) * SSCALE
        LINEX(19) = LINEX(3) + X(1) * SSCALE : LINEY(19) = LINEY(3) - Y(1) * SSCALE
        LINEX(20) = LINEX(3) + X(0) * SSCALE : LINEY(20) = LINEY(3) - Y(0) * SSCALE
        LINEX(21) = LINEX(3) + X(3) * SSCALE : LINEY(21) = LINEY(3) - Y(3) * SSCALE
        LINEX(22) = LINEX(3) + X(2) * SSCALE : LINEY(22) = LINEY(3) - Y(2) * SSCALE

        Dim DAIPEN As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Color.Black)

        With ZY

            ' The first six lines run 1-2-3-6-10-9 and back to 3. Points 9 and 10 reuse the
            ' X(1)/Y(1) and X(2)/Y(2) offsets.
            .DrawLine(System.Drawing.Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
            .DrawLine(System.Drawing.Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
            .DrawLine(System.Drawing.Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
            .DrawLine(System.Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
            .DrawLine(System.Drawing.Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
            .DrawLine(System.Drawing.Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))

            ' The upper part runs E to point 17, E to D, and D to F. E comes from X(4)/Y(4) and F
            ' from X(5)/Y(5).
            .DrawLine(System.Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
            .DrawLine(System.Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
            .DrawLine(System.Drawing.Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))

            ' Label offsets of a few pixels keep each letter off its line: B sits below its point,
            ' and the others sit 16 pixels above theirs.
            .DrawString("B", FONTAP, System.Drawing.Brushes.Black, LINEX(3) - 4, LINEY(3) + 4)
            .DrawString("D", FONTAP, System.Drawing.Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)
            .DrawString("E", FONTAP, System.Drawing.Brushes.Black, LINEX(18) - 4, LINEY(18) - 16)
            .DrawString("F", FONTAP, System.Drawing.Brushes.Black, LINEX(11) - 4, LINEY(11) - 16)

        End With
        DAIPEN.Dispose()
    End Sub

    ''' <summary>
    ''' Same outline as ZYOUSAIDO, drawn without margins, plus a hatched strip above the span from E
    ''' to F with the label q.
    ''' </summary>
    Private Sub ZYOUSAI(ByVal ZS As System.Drawing.Graphics)

        ' No margin is added here, so the scale depends only on the spans X(7)-X(9) and
        ' Y(7)-Y(20).
        XMAX = X(7) - X(9)
        YMAX = Y(7) - Y(20)
        Call GraphicsCALC()

        L1 = 0.8 : L2 = 1.0 : L3 = 1.5
        ' The L1 and L3 terms cancel, so here LINEX(3) = PLANX1 + |X(9)|*SSCALE and point 1 lands
        ' exactly on PLANX1. L1 = 0.8 is still used further down for the strip height.
        LINEX(3) = PLANX1 + (System.Math.Abs(X(9)) + L1 - L1) * SSCALE
        LINEY(3) = PLANY1 + (System.Math.Abs(Y(7)) + L3 - L3) * SSCALE
        LINEX(1) = LINEX(3) + X(9) * SSCALE : LINEY(1) = LINEY(3) - Y(9) * SSCALE
        LINEX(2) = LINEX(3) + X(8) * SSCALE : LINEY(2) = LINEY(3) - Y(8) * SSCALE
        LINEX(4) = LINEX(3) + X(19) * SSCALE : LINEY(4) = LINEY(3) - Y(19) * SSCALE
        LINEX(5) = LINEX(3) + X(20) * SSCALE : LINEY(5) = LINEY(3) - Y(20) * SSCALE
        LINEX(6) = LINEX(3) + X(3) * SSCALE : LINEY(6) = LINEY(3) - Y(3) * SSCALE
        LINEX(7) = LINEX(3) + X(13) * SSCALE : LINEY(7) = LINEY(3) - Y(13) * SSCALE
        LINEX(8) = LINEX(3) + X(14) * SSCALE : LINEY(8) = LINEY(3) - Y(14) * SSCALE
        LINEX(9) = LINEX(3) + X(1) * SSCALE : LINEY(9) = LINEY(3) - Y(1) * SSCALE
        LINEX(10) = LINEX(3) + X(2) * SSCALE : LINEY(10) = LINEY(3) - Y(2) * SSCALE
        LINEX(11) = LINEX(3) + X(5) * SSCALE : LINEY(11) = LINEY(3) - Y(5) * SSCALE

        LINEX(12) = LINEX(3) + X(15) * SSCALE + 48.0 : LINEY(12) = LINEY(3) - Y(15) * SSCALE
        LINEX(13) = LINEX(3) + X(16) * SSCALE + 48.0 : LINEY(13) = LINEY(3) - Y(16) * SSCALE
        LINEX(14) = LINEX(3) + X(17) * SSCALE : LINEY(14) = LINEY(3) - Y(17) * SSCALE
        LINEX(15) = LINEX(11) : LINEY(15) = LINEY(11)


        LINEX(16) = LINEX(3) + X(18) * SSCALE : LINEY(16) = LINEY(3) - Y(18) * SSCALE
        LINEX(17) = LINEX(3) + X(7) * SSCALE : LINEY(17) = LINEY(3) - Y(7) * SSCALE
        LINEX(18) = LINEX(3) + X(4) * SSCALE : LINEY(18) = LINEY(3) - Y(4) * SSCALE
        LINEX(19) = LINEX(3) + X(1) * SSCALE : LINEY(19) = LINEY(3) - Y(1) * SSCALE
        LINEX(20) = LINEX(3) + X(0) * SSCALE : LINEY(20) = LINEY(3) - Y(0) * SSCALE
        LINEX(21) = LINEX(3) + X(3) * SSCALE : LINEY(21) = LINEY(3) - Y(3) * SSCALE
        LINEX(22) = LINEX(3) + X(2) * SSCALE : LINEY(22) = LINEY(3) - Y(2) * SSCALE
        ' Point 23 is directly above F, raised by L1*SSCALE pixels. With L1 = 0.8 and SSCALE = 20
        ' that is 16 pixels, the same as the strip's fixed height below.
        LINEX(23) = LINEX(11) : LINEY(23) = LINEY(11) - L1 * SSCALE
        ' Point 24 takes E's column and point 23's row, so the segment 24-23 is horizontal.
        LINEX(24) = LINEX(18) : LINEY(24) = LINEY(23)

        Dim DAIPEN As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Color.Black)
        ' A vertical-line hatch, black on white, fills the strip so it reads as a distributed load
        ' area.
        Dim TRIBRUSH As System.Drawing.Drawing2D.HatchBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Vertical, Drawing.Color.Black, Drawing.Color.White)

        With ZS
            .DrawLine(System.Drawing.Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
            .DrawLine(System.Drawing.Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
            .DrawLine(System.Drawing.Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
            .DrawLine(System.Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
            .DrawLine(System.Drawing.Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
            .DrawLine(System.Drawing.Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))

            .DrawLine(System.Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
            .DrawLine(System.Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
            .DrawLine(System.Drawing.Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))

            ' These three lines close the frame: up from E to 24, across from 24 to 23, and down
            ' from 23 to F.
            .DrawLine(System.Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(24), LINEY(24))
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(11), LINEY(11))
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(24), LINEY(24))

            ' The rectangle's width is LINEX(23) - LINEX(24), so it spans from E's column to F's
            ' column only when F lies to the right of E. Its height is a fixed 16 pixels downward
            ' from LINEY(24).
            .FillRectangle(TRIBRUSH, LINEX(24), LINEY(24), LINEX(23) - LINEX(24), 16)
            .DrawRectangle(DAIPEN, LINEX(24), LINEY(24), LINEX(23) - LINEX(24) - 0, 16)

            ' The x position passed is the midpoint between points 23 and 24, placed 24 pixels
            ' above the strip and laid out with stringFormat01.
            .DrawString("q", FONTAP, System.Drawing.Brushes.Black, (LINEX(23) + LINEX(24)) / 2.0, LINEY(24) - 24, stringFormat01)

            .DrawString("B", FONTAP, System.Drawing.Brushes.Black, LINEX(3) - 4, LINEY(3) + 4)
            .DrawString("D", FONTAP, System.Drawing.Brushes.Black, LINEX(10), LINEY(10) - 16)
            .DrawString("E", FONTAP, System.Drawing.Brushes.Black, LINEX(18) - 12, LINEY(18) - 16)
            .DrawString("F", FONTAP, System.Drawing.Brushes.Black, LINEX(11), LINEY(11) - 18)
        End With
        DAIPEN.Dispose()
        TRIBRUSH.Dispose()

    End Sub

    ''' <summary>
    ''' Fixed-layout diagram in pixel coordinates. Nothing here depends on SSCALE or the X/Y arrays;
    ''' only the caption reads C(49).
    ''' </summary>
    Private Sub DAIKEI(ByVal DAI As System.Drawing.Graphics)
        L1 = 0.5 : L2 = 1.0 : L3 = 1.5

        ' Points 1 to 4 form a 200 by 60 pixel block. Only the sides 1-2, 2-3 and 3-4 are drawn,
        ' so the top edge stays open.
        LINEX(1) = 180 : LINEY(1) = 180
        LINEX(2) = 180 : LINEY(2) = 240
        LINEX(3) = 380 : LINEY(3) = 240
        LINEX(4) = 380 : LINEY(4) = 180

        ' Point 5 is 50 pixels below point 2 and point 8 is 35 pixels below point 3. The closed
        ' shape 2-5-8-3 is therefore a trapezoid, taller at the left where qmax is written.
        LINEX(5) = 180 : LINEY(5) = 290
        LINEX(6) = 180 : LINEY(6) = 340
        LINEX(7) = 380 : LINEY(7) = 340
        LINEX(8) = 380 : LINEY(8) = 275

        ' Points 9 and 10 define the vertical dash-dot line at x = 280, the block's horizontal
        ' middle, extending 10 pixels beyond its top and past the bottom line.
        LINEX(9) = 280 : LINEY(9) = 170
        LINEX(10) = 280 : LINEY(10) = 350

        ' Segment 11-12 runs 30 pixels left from the middle line at y = 190. It is the e
        ' dimension, and point 13 drops from 12 down to the block's bottom edge.
        LINEX(11) = 280 : LINEY(11) = 190
        LINEX(12) = 250 : LINEY(12) = 190
        LINEX(13) = 250 : LINEY(13) = 240

        With DAI

            Dim CLPEN As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Color.Black)
            CLPEN.DashStyle = Drawing.Drawing2D.DashStyle.DashDot
            .DrawLine(CLPEN, LINEX(9), LINEY(9), LINEX(10), LINEY(10))

            Dim DAIPENo As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black)

            ' The two loops draw the open polylines 1-2-3-4 and 5-6-7-8. Segment 6-7 serves as the
            ' dimension line for the width caption.
            For I = 1 To 3
                .DrawLine(System.Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next
            For I = 5 To 7
                .DrawLine(System.Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next
            ' These join the trapezoid: 2 down to 5, the sloping edge 5 to 8, and 8 back up to 3.
            .DrawLine(System.Drawing.Pens.Black, LINEX(2), LINEY(2), LINEX(5), LINEY(5))
            .DrawLine(System.Drawing.Pens.Black, LINEX(5), LINEY(5), LINEX(8), LINEY(8))
            .DrawLine(System.Drawing.Pens.Black, LINEX(8), LINEY(8), LINEX(3), LINEY(3))
            .DrawLine(System.Drawing.Pens.Black, LINEX(11), LINEY(11), LINEX(12), LINEY(12))

            '‹t«ŽÎü
            X1 = 4 : Y1 = 2
            ' With X1 = 4 and Y1 = 2, each pair of short strokes forms a flat arrowhead. The heads
            ' point outward at both ends of 6-7 and of 11-12.
            .DrawLine(System.Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)

            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) + Y1)

            '“Ë‚«ã‚°
            .FillEllipse(System.Drawing.Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)
            X1 = 8 : Y1 = 4
            ' At point 2, the arrow labelled H runs 30 pixels right, 2 pixels above the corner,
            ' with its head at the corner end. It uses X1 = 8 and Y1 = 4 for a longer head.
            .DrawLine(System.Drawing.Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
            .DrawLine(System.Drawing.Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)
            ' X1 and Y1 are reassigned here and reused by the V arrow, the moment arrow and the
            ' arrow at point 13. Moving this line changes all three heads.
            X1 = 4 : Y1 = 8

            ' The V arrow comes down 30 pixels, 2 pixels left of the corner, with its head at the
            ' bottom.
            .DrawLine(System.Drawing.Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
            .DrawLine(System.Drawing.Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)
            ' The arc is a 32-pixel circle centred on point 2. It starts at 180 degrees and sweeps
            ' 180 degrees, which in screen coordinates traces the upper half. The head drawn at
            ' its right end marks the direction of M.
            .DrawArc(System.Drawing.Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
            .DrawLine(System.Drawing.Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)

            ' The vertical from 12 to 13 ends in a downward head at the block's bottom edge, using
            ' X1 = 4 and Y1 = 8.
            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(13), LINEY(13))
            .DrawLine(System.Drawing.Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)

            .DrawString("V", FONTAP, System.Drawing.Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            .DrawString("H", FONTAP, System.Drawing.Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            .DrawString("M", FONTAP, System.Drawing.Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            .DrawString("B", FONTAP, System.Drawing.Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)
            .DrawString("e", FONTAP, System.Drawing.Brushes.Black, (LINEX(11) + LINEX(12)) / 2.0, LINEY(12) - 16, stringFormat01)
            ' Both labels sit halfway down the trapezoid's side edges. For qmax that is (240 +
            ' 290) / 2 - 8 = 257, drawn just left of x = 180 using stringFormat02.
            .DrawString("qmax", FONTAP, System.Drawing.Brushes.Black, LINEX(1) - 4, (LINEY(2) + LINEY(5)) / 2.0 - 8, stringFormat02)
            .DrawString("qmin", FONTAP, System.Drawing.Brushes.Black, LINEX(3) + 4, (LINEY(3) + LINEY(8)) / 2.0 - 8)

            ' The width text uses three decimals, so a C(49) of 2.5 gives "B = 2.500 m".
            TBNO = "B = " + Format(C(49), "##0.000") + " m"

            .DrawString(TBNO, FONTAP, System.Drawing.Brushes.Black, (LINEX(6) + LINEX(7)) / 2.0, (LINEY(6) + LINEY(7)) / 2.0 - 16, stringFormat01)

            CLPEN.Dispose()
            DAIPENo.Dispose()
        End With
    End Sub

End Class
