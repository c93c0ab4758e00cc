' Prints the load-summary page of the gravity-wall stability calculation (loads at point B) and
' draws the structure outlines the page uses. The PrintPage handler does its work in three steps.
' First it draws the shared page frame. Next it sketches the plan of the structure type held in
' D(0). Last it rules a grid of vertical and horizontal forces, arms and moments, filled from
' preformatted strings in PR. Type 1 adds two member rows to the table and takes the wall's
' vertical force from a different entry.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' PNO is a running page count, advanced once for each page printed.
    ''' </summary>
    Private Sub PrintDocument7_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument7.PrintPage
        Dim g As Graphics
        PNO = PNO + 1
        g = e.Graphics
        Call PrintArea(g)
        Call GridLine(g)
        Call DateTime(g)
        Call PageNomber(g)
        Call PageFootor(g)

        ' Str puts a leading space before a non-negative number, and that space stays in the
        ' printed text.
        g.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)


        ' Each structure type sets the plan origin and size in shared fields before DOATU and its
        ' outline routines run. Any other D(0) value draws no plan, but the table below still
        ' prints.
        Select Case D(0)
            Case 1
                PLANX1 = 200
                PLANY1 = 200
                PLANSIZEX = 260
                PLANSIZEY = 260
                Call DOATU(g)
                Call ZAHYOU(g)
                Call DODOME(g)
            Case 2
                PLANX1 = 200
                PLANY1 = 180
                PLANSIZEX = 260
                PLANSIZEY = 260
                Call DOATU(g)
                Call KIWAKU(g)
                Call KIWAKUTUME(g)
            Case 3
                PLANX1 = 350
                PLANY1 = 200
                PLANSIZEX = 250
                PLANSIZEY = 250
                Call DOATU(g)
                Call ZAHYOU(g)
                Call MOKU(g)
        End Select


        ' Y5 anchors the table: J = 164 + 384 = 548 is its top edge.
        X5 = 188
        Y5 = 164

        X6 = 312

        g.DrawString("§4.　重力式壁体としての安定計算", FONTAP, Brushes.Black, 116, 100)
        g.DrawString("　　　1.　荷重の集計（Ｂ点の断面力）", FONTAP, Brushes.Black, 116, 132)

        J = Y5 + 384
        ' J2 is the index of the last row divider. A value of 7 gives 8 lines: the header bottom
        ' and the bottoms of 7 data rows. Type 1 needs 9 rows.
        J2 = 7


        If D(0) = 1 Then
            J2 = 9
        End If

        ' The header is two 24-unit rows. The second spans only the arm and moment columns,
        ' splitting them into X/Y and Mx/My, and the diagonal crosses the label cell.
        g.DrawLine(Pens.Black, 104, J, 728, J)
        g.DrawLine(Pens.Black, 392, J + 24, 728, J + 24)
        g.DrawLine(Pens.Black, 104, J, 216, J + 48)
        J3 = J + 48

        ' With J3 = 596, J4 ends at 596 + 7 × 24 = 764, or 812 when J2 is 9. The verticals below
        ' stop at J4, so they depend on this loop's final value.
        For I = 0 To J2
            J4 = J3 + I * 24
            g.DrawLine(Pens.Black, 104, J4, 728, J4)
        Next
        ' The extra strip under the last two columns holds the Mx−My row, so only the 536, 632 and
        ' 728 verticals run down to J4 + 24.
        g.DrawLine(Pens.Black, 536, J4 + 24, 728, J4 + 24)

        g.DrawLine(Pens.Black, 104, J, 104, J4)
        g.DrawLine(Pens.Black, 216, J, 216, J4)
        g.DrawLine(Pens.Black, 304, J, 304, J4)
        g.DrawLine(Pens.Black, 392, J, 392, J4)

        g.DrawLine(Pens.Black, 464, J + 24, 464, J4)

        g.DrawLine(Pens.Black, 536, J, 536, J4 + 24)
        g.DrawLine(Pens.Black, 632, J + 24, 632, J4 + 24)
        g.DrawLine(Pens.Black, 728, J, 728, J4 + 24)

        g.DrawString("鉛直力", FONTAP, Brushes.Black, 264, J + 5, stringFormat01)
        g.DrawString("水平力", FONTAP, Brushes.Black, 348, J + 5, stringFormat01)
        g.DrawString("アーム長", FONTAP, Brushes.Black, 464, J + 5, stringFormat01)
        g.DrawString("曲げモーメント", FONTAP, Brushes.Black, 632, J + 5, stringFormat01)

        g.DrawString("Ｖ(" & BSE1 & ")", FONTAP, Brushes.Black, 264, J + 29, stringFormat01)
        g.DrawString("Ｈ(" & BSE1 & ")", FONTAP, Brushes.Black, 348, J + 29, stringFormat01)
        g.DrawString("Ｘ(m)", FONTAP, Brushes.Black, 428, J + 29, stringFormat01)
        g.DrawString("Ｙ(m)", FONTAP, Brushes.Black, 500, J + 29, stringFormat01)
        g.DrawString("Mx(" & BSE10 & ")", FONTAP, Brushes.Black, 584, J + 29, stringFormat01)
        g.DrawString("My(" & BSE10 & ")", FONTAP, Brushes.Black, 682, J + 29, stringFormat01)

        g.DrawString("背面土土圧", FONTAP, Brushes.Black, 160, J + 53, stringFormat01)
        g.DrawString("背面土粘着力", FONTAP, Brushes.Black, 160, J + 77, stringFormat01)
        g.DrawString("荷載荷重土圧", FONTAP, Brushes.Black, 160, J + 101, stringFormat01)
        g.DrawString("壁　　体", FONTAP, Brushes.Black, 160, J + 125, stringFormat01)

        ' J6 tracks the label position, so the two optional rows push the surcharge, load and
        ' total labels down by 48.
        J6 = J + 149

        If D(0) = 1 Then
            g.DrawString("控　　木", FONTAP, Brushes.Black, 160, J6, stringFormat01)
            g.DrawString("横　　木", FONTAP, Brushes.Black, 160, J6 + 24, stringFormat01)
            J6 = J6 + 48
        End If

        g.DrawString("上載土砂", FONTAP, Brushes.Black, 160, J6, stringFormat01)
        g.DrawString("載荷荷重", FONTAP, Brushes.Black, 160, J6 + 24, stringFormat01)
        g.DrawString("計", FONTAP, Brushes.Black, 160, J6 + 48, stringFormat01)

        ' Each value is drawn 4 units left of its column's right edge (300 in the 216–304 V
        ' column). J5 advances 24 per row, in step with the labels.
        J5 = J + 53


        g.DrawString(PR(311), FONTAP, Brushes.Black, 300, J5, stringFormat02)
        g.DrawString(PR(308), FONTAP, Brushes.Black, 388, J5, stringFormat02)
        g.DrawString(PR(620), FONTAP, Brushes.Black, 460, J5, stringFormat02)
        g.DrawString(PR(621), FONTAP, Brushes.Black, 532, J5, stringFormat02)
        g.DrawString(PR(333), FONTAP, Brushes.Black, 628, J5, stringFormat02)
        g.DrawString(PR(330), FONTAP, Brushes.Black, 724, J5, stringFormat02)
        J5 = J5 + 24

        g.DrawString(PR(313), FONTAP, Brushes.Black, 300, J5, stringFormat02)
        g.DrawString(PR(310), FONTAP, Brushes.Black, 388, J5, stringFormat02)
        g.DrawString(PR(624), FONTAP, Brushes.Black, 460, J5, stringFormat02)
        g.DrawString(PR(625), FONTAP, Brushes.Black, 532, J5, stringFormat02)
        g.DrawString(PR(335), FONTAP, Brushes.Black, 628, J5, stringFormat02)
        g.DrawString(PR(332), FONTAP, Brushes.Black, 724, J5, stringFormat02)
        J5 = J5 + 24

        g.DrawString(PR(312), FONTAP, Brushes.Black, 300, J5, stringFormat02)
        g.DrawString(PR(309), FONTAP, Brushes.Black, 388, J5, stringFormat02)
        g.DrawString(PR(622), FONTAP, Brushes.Black, 460, J5, stringFormat02)
        g.DrawString(PR(623), FONTAP, Brushes.Black, 532, J5, stringFormat02)
        g.DrawString(PR(334), FONTAP, Brushes.Black, 628, J5, stringFormat02)
        g.DrawString(PR(331), FONTAP, Brushes.Black, 724, J5, stringFormat02)
        J5 = J5 + 24


        ' The wall's V comes from PR(329) for type 1 and PR(315) otherwise, while its arms and
        ' moment are shared. A short line marks the empty H cell.
        If D(0) = 1 Then
            g.DrawString(PR(329), FONTAP, Brushes.Black, 300, J5, stringFormat02)
        Else
            g.DrawString(PR(315), FONTAP, Brushes.Black, 300, J5, stringFormat02)
        End If
        g.DrawLine(Pens.Black, 324, J5 + 7, 372, J5 + 7)

        g.DrawString(PR(316), FONTAP, Brushes.Black, 460, J5, stringFormat02)
        g.DrawString(PR(317), FONTAP, Brushes.Black, 532, J5, stringFormat02)
        g.DrawString(PR(336), FONTAP, Brushes.Black, 628, J5, stringFormat02)
        g.DrawLine(Pens.Black, 652, J5 + 7, 708, J5 + 7)

        J5 = J5 + 24

        ' The two type-1 member rows take V from PR(326) and PR(328) and Mx from PR(339) and
        ' PR(340), reusing the wall's arms.
        If D(0) = 1 Then
            For I = 0 To 1
                g.DrawString(PR(326 + I * 2), FONTAP, Brushes.Black, 300, J5, stringFormat02)
                g.DrawLine(Pens.Black, 324, J5 + 7, 372, J5 + 7)
                g.DrawString(PR(316), FONTAP, Brushes.Black, 460, J5, stringFormat02)
                g.DrawString(PR(317), FONTAP, Brushes.Black, 532, J5, stringFormat02)
                g.DrawString(PR(339 + I), FONTAP, Brushes.Black, 628, J5, stringFormat02)
                g.DrawLine(Pens.Black, 652, J5 + 7, 708, J5 + 7)
                J5 = J5 + 24
            Next
        End If

        ' Surcharge soil (I = 0) reads PR(319)–PR(321) and PR(337); load (I = 1) reads
        ' PR(322)–PR(324) and PR(338).
        For I = 0 To 1
            g.DrawString(PR(319 + I * 3), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            g.DrawLine(Pens.Black, 324, J5 + 7, 372, J5 + 7)
            g.DrawString(PR(320 + I * 3), FONTAP, Brushes.Black, 460, J5, stringFormat02)
            g.DrawString(PR(321 + I * 3), FONTAP, Brushes.Black, 532, J5, stringFormat02)
            g.DrawString(PR(337 + I), FONTAP, Brushes.Black, 628, J5, stringFormat02)
            g.DrawLine(Pens.Black, 652, J5 + 7, 708, J5 + 7)
            J5 = J5 + 24
        Next

        ' The total row has both forces and both moments, with dashes in the two arm columns.
        g.DrawString(PR(344), FONTAP, Brushes.Black, 300, J5, stringFormat02)
        g.DrawString(PR(345), FONTAP, Brushes.Black, 388, J5, stringFormat02)
        g.DrawLine(Pens.Black, 412, J5 + 7, 444, J5 + 7)
        g.DrawLine(Pens.Black, 484, J5 + 7, 516, J5 + 7)
        g.DrawString(PR(342), FONTAP, Brushes.Black, 628, J5, stringFormat02)
        g.DrawString(PR(341), FONTAP, Brushes.Black, 724, J5, stringFormat02)

        J5 = J5 + 24
        ' The difference row sits in the strip below the grid, with its label in the Mx column and
        ' PR(343) in the My column.
        g.DrawString("Mx－My＝", FONTAP, Brushes.Black, 630, J5, stringFormat02)
        g.DrawString(PR(343), FONTAP, Brushes.Black, 724, J5, stringFormat02)

    End Sub

    ''' <summary>
    ''' 丸太積み土留工（D(0) = 1）の壁体 ABCD の外形。点は DOATU が求めた LINEX, LINEY を使う。
    ''' </summary>
    Private Sub DODOME(ByVal DOD As Graphics)
        ' DrawPolygon closes the outline from point 10 back to point 19.
        DOD.DrawPolygon(Pens.Black, New PointF() {New PointF(LINEX(19), LINEY(19)), New PointF(LINEX(3), LINEY(3)), New PointF(LINEX(6), LINEY(6)), New PointF(LINEX(10), LINEY(10))})
    End Sub

    ''' <summary>
    ''' 木枠詰石構造（D(0) = 2）の木枠の外形は壁体 ABCD と同じ。内側の A'B'C'D' は KIWAKUTUME が描く。
    ''' </summary>
    Private Sub KIWAKU(ByVal KIW As Graphics)
        ' The frame outline is DODOME's, so changing DODOME also changes the type-2 drawing.
        DODOME(KIW)
    End Sub
End Class
