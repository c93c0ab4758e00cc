' Two print-page handlers each draw one fixed-layout calculation page. The first shows the volume,
' weight and centroid of the soil resting on the DEF section; the second shows the surface load
' between points E and F and its centroid. Each handler advances the page counter PNO, calls the
' shared frame routines, and then places formula text at hard-coded coordinates. Figures come from
' strings in PR and PTEXT, numbers in C, and unit labels BSE1/BSE2, all filled outside these
' handlers, which only read them. The layout scratch variables (X5, Y5, LINE1, LINE2, J to J5,
' PTEXT(31) to PTEXT(34)) are shared, and each handler overwrites them.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
	
	'20111104 *** START ***
	Private Sub PrintDocument11_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument11.PrintPage
		' PNO is incremented before the frame routines run, so any of them that reads it sees this
		' page already counted.
		PNO = PNO + 1 '20120722
		Dim myGraphics As Graphics = e.Graphics
		' The frame is drawn first because GDI+ paints later drawing on top, so the formula text
		' below sits over the grid rather than under it.
		Call PrintArea(e.Graphics)
		Call GridLine(e.Graphics)
		Call DateTime(e.Graphics)
		Call PageNomber(e.Graphics)
		Call PageFootor(e.Graphics) '20120910
		' == 小口基礎 20101013 ==
		myGraphics.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100) 'BV
		' == 小口基礎 20101013 ==
		X5 = 188
		' Every row of section (1) and (2) is an offset from Y5, so moving this block only needs
		' this starting value changed.
		Y5 = 100
		X6 = 260
		myGraphics.DrawString("　　3.　上載土砂重量の計算", FONTAP, Brushes.Black, 116, Y5)
		myGraphics.DrawString("　　 (1)　上載土砂（DEF）体積", FONTAP, Brushes.Black, 116, Y5 + 32)
		' The symbol width lets the formula and its two continuation lines all start at X5 +
		' LINE1, directly after "Ｖ1".
		LINE1 = CInt(myGraphics.MeasureString("Ｖ1", FONTAP).Width)
		myGraphics.DrawString("Ｖ1", FONTAP, Brushes.Black, X5, Y5 + 64)
		myGraphics.DrawString("＝ 1/2×Σ(Xi+1・Yi－Xi・Yi+1)×Ｌ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
		PTEXT(31) = "＝　" & PR(318) & " × 1.000 m"
		PTEXT(32) = "＝　" & Format(C(18), "###,##0.000 m")
		' Measuring the result string puts the small "3" right after "m". It is drawn 2 px higher
		' (Y5+102 against Y5+104) in FONTMP so it reads as a cubic exponent.
		LINE2 = CInt(myGraphics.MeasureString(PTEXT(32), FONTAP).Width)
		myGraphics.DrawString(PTEXT(31), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
		myGraphics.DrawString(PTEXT(32), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
		myGraphics.DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 102) '"3"のみ小さく
		myGraphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 132)
		' Symbols are drawn at X5+55 with stringFormat02, just left of the description column that
		' starts at X5+58.
		myGraphics.DrawString("Ｖ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
		' The two spaces after "m" leave a gap for the exponent. The next line measures the text
		' only up to "m", so the "3" lands in that gap, nudged 4 px left.
		myGraphics.DrawString("：上載土砂（DEF）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
		LINE2 = CInt(myGraphics.MeasureString("：上載土砂（DEF）体積（m", FONTAP).Width)
		myGraphics.DrawString("3", FONTMP, Brushes.Black, X5 + 58 + LINE2 - 4, Y5 + 128) '"3"のみ小さく
		myGraphics.DrawString("Ｘi", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
		myGraphics.DrawString("：各点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
		myGraphics.DrawString("Ｙi", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
		myGraphics.DrawString("：各点のＹ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)
		myGraphics.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
		myGraphics.DrawString("：奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)
		' These set the position and size of the diagram drawn by the next two calls. They are
		' assigned first because those calls receive only the Graphics object.
		PLANX1 = 200
		PLANY1 = Y5 + 190
		PLANSIZEX = 300
		PLANSIZEY = 300
		Call ZYOUSAIDO(e.Graphics)
		Call ZAHYOU(e.Graphics)
		' With Y5 = 100 the table starts at J = 510 and J3 = 575. The loop draws six horizontal
		' lines at 575, 595 … 675, making one header row and four point rows.
		J = Y5 + 410
		J2 = 5
		J3 = J + 65
		For I = 0 To J2
			J4 = J3 + I * 20
			myGraphics.DrawLine(Pens.Black, 244, J4, 484, J4)
		Next
		' J4 still holds the last loop value (675), so the vertical lines run exactly from the top
		' rule to the bottom rule. The columns split at 244, 292, 388 and 484.
		myGraphics.DrawLine(Pens.Black, 244, J3, 244, J4)
		myGraphics.DrawLine(Pens.Black, 292, J3, 292, J4)
		myGraphics.DrawLine(Pens.Black, 388, J3, 388, J4)
		myGraphics.DrawLine(Pens.Black, 484, J3, 484, J4)
		' The heading x positions are the column midpoints: (244+292)/2 = 268, (292+388)/2 = 340
		' and (388+484)/2 = 436. The value 364 is the middle of the whole table.
		myGraphics.DrawString("形状の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
		myGraphics.DrawString("点名", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
		myGraphics.DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
		myGraphics.DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
		' Data rows start at J + 88 = 598 and step by 20. X and Y values are drawn 4 px inside the
		' right edges of their columns (388 and 484). Points B, D, E and F read PR index pairs
		' 600/601, 604/605, 608/609 and 610/611.
		J5 = J + 88
		myGraphics.DrawString("B", FONTAP, Brushes.Black, 276, J5, stringFormat02)
		myGraphics.DrawString(PR(600), FONTAP, Brushes.Black, 384, J5, stringFormat02)
		myGraphics.DrawString(PR(601), FONTAP, Brushes.Black, 480, J5, stringFormat02)
		myGraphics.DrawString("D", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
		myGraphics.DrawString(PR(604), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
		myGraphics.DrawString(PR(605), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
		myGraphics.DrawString("E", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
		myGraphics.DrawString(PR(608), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
		myGraphics.DrawString(PR(609), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
		myGraphics.DrawString("F", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
		myGraphics.DrawString(PR(610), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
		myGraphics.DrawString(PR(611), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)
		' Y5 is re-based below the table (598 + 70 = 668 when Y5 started at 100), so section (2)
		' follows the table.
		Y5 = J5 + 70
		'0826
		myGraphics.DrawString("　　 (2)　上載土砂（DEF）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
		LINE1 = CInt(myGraphics.MeasureString("Ｗ1", FONTAP).Width)
		myGraphics.DrawString("Ｗ1", FONTAP, Brushes.Black, X5, Y5 + 64)
		myGraphics.DrawString("＝ Ｖ1×γ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
		' The weight line reuses the volume string PR(318) and multiplies it by the unit weight
		' text PTEXT(12). The result PR(319) is printed as given and is not computed here.
		PTEXT(33) = "＝ " & PR(318) & "× " & PTEXT(12) & ""
		PTEXT(34) = "＝ " & PR(319) & BSE2
		LINE2 = CInt(myGraphics.MeasureString(PTEXT(34), FONTAP).Width)
		myGraphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
		myGraphics.DrawString(PTEXT(34), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
		myGraphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 136)
		myGraphics.DrawString("Ｗ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
		myGraphics.DrawString("Ｖ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
		LINE1 = CInt(myGraphics.MeasureString("：上載土砂（DEF）体積（m", FONTAP).Width)
		' The exponent position is built from the measured prefix, so changing the description
		' text moves the "3" with it.
		myGraphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154) '"3"のみ小さく
		myGraphics.DrawString("γ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
		myGraphics.DrawString("：上載土（背面土）の単位体積重量(" & BSE2 & "  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
		LINE1 = CInt(myGraphics.MeasureString("：上載土（背面土）の単位体積重量(" & BSE2, FONTAP).Width)
		myGraphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
		' This skip of 208 leaves room for the two formula lines and four definition lines of
		' section (2).
		Y5 = Y5 + 208
		myGraphics.DrawString("　　 (3)　上載土砂（DEF）の図心位置", FONTAP, Brushes.Black, 116, Y5)
		' Gx is shown as C(18) × C(20), and the quotient PR(320) is printed as stored rather than
		' divided here. For example, C(18) = 12.5 and C(20) = 2 display as "25.000".
		PTEXT(33) = "Ｘ ＝ Ｇx／Ａ ＝ " & Format(C(18) * C(20), "###,##0.000") & " ／ " & PR(318) & " ＝ " & PR(320) & " ｍ "
		myGraphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 32)
		' Same pattern as the X line above, using C(21) and PR(321).
		PTEXT(33) = "Ｙ ＝ Ｇy／Ａ ＝ " & Format(C(18) * C(21), "###,##0.000") & " ／ " & PR(318) & " ＝ " & PR(321) & " ｍ "
		myGraphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 64)
		myGraphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 96)
		myGraphics.DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 96, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
		myGraphics.DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)
		myGraphics.DrawString("Ｇx", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
		LINE1 = CInt(myGraphics.MeasureString("：上載土砂（DEF）断面１次モーメント(m", FONTAP).Width)
		myGraphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 134) '"3"のみ小さく
		myGraphics.DrawString("Ｇy", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
		LINE1 = CInt(myGraphics.MeasureString("：上載土砂（DEF）断面１次モーメント(m", FONTAP).Width)
		myGraphics.DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154) '"3"のみ小さく
		myGraphics.DrawString("Ａ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
		myGraphics.DrawString("：上載土砂（DEF）面積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
		LINE1 = CInt(myGraphics.MeasureString("：上載土砂（DEF）面積（m", FONTAP).Width)
		' The area takes a small "2" rather than "3", placed after the measured "m" in the same
		' way as the other exponents.
		myGraphics.DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174) '"2"のみ小さく
		'0826
	End Sub
	'20111104 *** END ***


    'VB2005アップ対応 20090618  印刷関係を描く（GOPRI）  Finish
    Private Sub PrintDocument24_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument24.PrintPage
        ' This page repeats the first handler's frame sequence and page-counter step.
        PNO = PNO + 1 '20120722
        Dim myGraphics As Graphics = e.Graphics
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call DateTime(e.Graphics)
        Call PageNomber(e.Graphics)
        Call PageFootor(e.Graphics) '20120910
        ' == 小口基礎 20101013 ==
        myGraphics.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100) 'BV
        ' == 小口基礎 20101013 ==
        X5 = 188
        Y5 = 100
        X6 = 260
        myGraphics.DrawString("　　4.　上載荷重の計算", FONTAP, Brushes.Black, 116, Y5)
        myGraphics.DrawString("　　 (1)　上載荷重（E～F）", FONTAP, Brushes.Black, 116, Y5 + 32)
        LINE1 = CInt(myGraphics.MeasureString("Ｗ2", FONTAP).Width)
        myGraphics.DrawString("Ｗ2", FONTAP, Brushes.Black, X5, Y5 + 64)
        myGraphics.DrawString("＝ （ＸF－ＸE）×Ｌ×ｑ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
        ' PR(610) fills ＸF and PR(608) fills ＸE, matching the formula order, and PTEXT(10)
        ' supplies q. The total C(22) is formatted with unit BSE1 and comes from elsewhere.
        PTEXT(31) = "＝（ " & PR(610) & " － " & PR(608) & " ） × 1.000 m × " & PTEXT(10) & ""
        PTEXT(32) = "＝　" & Format(C(22), "###,##0.000 ") & BSE1
        LINE2 = CInt(myGraphics.MeasureString(PTEXT(32), FONTAP).Width)
        myGraphics.DrawString(PTEXT(31), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
        myGraphics.DrawString(PTEXT(32), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
        myGraphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 132)
        myGraphics.DrawString("Ｗ2", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
        myGraphics.DrawString("：上載荷重（E～F）（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
        myGraphics.DrawString("ＸE", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
        myGraphics.DrawString("：Ｅ点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
        myGraphics.DrawString("ＸF", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
        myGraphics.DrawString("：Ｆ点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)
        myGraphics.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
        myGraphics.DrawString("：奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)
        myGraphics.DrawString("ｑ", FONTAP, Brushes.Black, X5 + 55, Y5 + 212, stringFormat02)
        ' Three spaces leave room for the exponent. The measured prefix includes one of them, so
        ' the "2" sits just after the unit text.
        myGraphics.DrawString("：地表面載荷荷重（" & BSE2 & "   ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 212)
        LINE1 = CInt(myGraphics.MeasureString("：地表面載荷荷重（" & BSE2 & " ", FONTAP).Width)
        myGraphics.DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 210) '"2"のみ小さく
        ' The diagram here sits at x = 250 and Y5 + 290 = 390, lower and further right than on the
        ' soil page, and is drawn by ZYOUSAI instead of ZYOUSAIDO.
        PLANX1 = 250
        PLANY1 = Y5 + 290
        PLANSIZEX = 300
        PLANSIZEY = 300
        Call ZYOUSAI(e.Graphics)
        Call ZAHYOU(e.Graphics)
        ' J = 660 puts the table's top rule at 725 and the bottom rule at 825. Otherwise the table
        ' matches the first page and reads the same PR indices.
        J = Y5 + 560
        J2 = 5
        J3 = J + 65
        For I = 0 To J2
            J4 = J3 + I * 20
            myGraphics.DrawLine(Pens.Black, 244, J4, 484, J4)
        Next
        myGraphics.DrawLine(Pens.Black, 244, J3, 244, J4)
        myGraphics.DrawLine(Pens.Black, 292, J3, 292, J4)
        myGraphics.DrawLine(Pens.Black, 388, J3, 388, J4)
        myGraphics.DrawLine(Pens.Black, 484, J3, 484, J4)
        myGraphics.DrawString("形状の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
        myGraphics.DrawString("点名", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
        myGraphics.DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
        myGraphics.DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
        J5 = J + 88
        myGraphics.DrawString("B", FONTAP, Brushes.Black, 276, J5, stringFormat02)
        myGraphics.DrawString(PR(600), FONTAP, Brushes.Black, 384, J5, stringFormat02)
        myGraphics.DrawString(PR(601), FONTAP, Brushes.Black, 480, J5, stringFormat02)
        myGraphics.DrawString("D", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
        myGraphics.DrawString(PR(604), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
        myGraphics.DrawString(PR(605), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
        myGraphics.DrawString("E", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
        myGraphics.DrawString(PR(608), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
        myGraphics.DrawString(PR(609), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
        myGraphics.DrawString("F", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
        myGraphics.DrawString(PR(610), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
        myGraphics.DrawString(PR(611), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)
        ' J5 = 748 gives Y5 = 818, and the extra 32 moves it to 850 for the centroid section.
        Y5 = J5 + 70
        Y5 = Y5 + 32
        myGraphics.DrawString("　　 (2)　上載荷重（E～F）の図心位置", FONTAP, Brushes.Black, 116, Y5)
        ' The centroid is the midpoint of E and F, and PR(323) and PR(324) are printed as stored.
        ' For example, XE = 2.000 and XF = 5.000 should show 3.500.
        PTEXT(33) = "Ｘ ＝（ＸE＋ＸF）／２ ＝（ " & PR(608) & " ＋ " & PR(610) & ") ／ 2 ＝ " & PR(323) & " ｍ "
        myGraphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 32)
        PTEXT(33) = "Ｙ ＝（ＹE＋ＹF）／２ ＝（ " & PR(609) & " ＋ " & PR(611) & ") ／ 2 ＝ " & PR(324) & " ｍ "
        myGraphics.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 64)
        myGraphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 96)
        myGraphics.DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 96, stringFormat02)
        myGraphics.DrawString("：上載荷重（E～F）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
        myGraphics.DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
        myGraphics.DrawString("：上載荷重（E～F）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)
    End Sub
    '印刷関係を描く（GOPRI） Finish


End Class
