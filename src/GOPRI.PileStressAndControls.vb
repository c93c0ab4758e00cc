' Draws one page of a pile calculation sheet in PrintDocument25's PrintPage handler, and handles
' the preview form's buttons, font dialogs, zoom box and list box. The page handler first calls
' the shared page helpers (print area, grid lines, date, page number, footer). When C(70) is 2 it
' then lays out the formulas for the depth and size of the largest underground bending moment. It
' always finishes with the timber pile's properties and a bending-stress check that ends in OK or
' NG. Placement uses a shared cursor X5/Y5 and scratch widths LINE1 to LINE9, which each block
' measures again before use. The other handlers store a font or page setting, then call PageSet
' and Show so the preview is redrawn with it.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


    Private Sub PrintDocument25_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument25.PrintPage
        ' PNO is increased once per call of this handler, before any drawing, so it counts pages
        ' printed.
        PNO = PNO + 1
        Dim g As Graphics = e.Graphics

        '印刷エリア
        PrintArea(g)

        '罫線
        GridLine(g)

        '日付,時間
        DateTime(g)

        'ページNO
        PageNomber(g)

        'フッター
        PageFootor(g)

        ' Str puts a leading space before a non-negative number, so the value is printed slightly
        ' indented at the bottom-left position (20, 1100).
        g.DrawString(Str(BPNON), FONTAP, System.Drawing.Brushes.Black, 20, 1100)


        ' X5 is the left edge of formula text. Y5 is the vertical cursor that each block moves
        ' down.
        X1 = 188
        X5 = 188
        Y5 = 100

        Dim Size As New SizeF

        ' Only this case draws the moment formulas. With it, Y5 goes 100 → 220 → 268 → 404 before
        ' section 6. Without it, section 6 starts at Y5 = 100.
        If C(70) = 2 Then
            g.DrawString("    　〈 地中部最大曲げモーメント位置：lm 〉", FONTAP, System.Drawing.Brushes.Black, 116, Y5)
            ' These widths place the pieces of the fraction. LINE1 puts the small "(1)" after
            ' "βlm". LINE3+LINE4 is where the fraction begins. LINE5 ends just after "2βlm", where
            ' "(0)" goes. LINE6 is the full numerator width, used for the bar length and the
            ' centring point.
            Size = g.MeasureString("βlm", FONTAP)
            LINE1 = Size.Width
            Size = g.MeasureString("βlm(1)", FONTAP)
            LINE2 = Size.Width
            Size = g.MeasureString("βlm(1)＝ ", FONTAP)
            LINE3 = Size.Width
            Size = g.MeasureString("tan-1", FONTAP)
            LINE4 = Size.Width
            Size = g.MeasureString("（Ｃ3＋Ｃ4）－（Ｃ1－Ｃ2）exp（2βlm", FONTAP)
            LINE5 = Size.Width
            Size = g.MeasureString("（Ｃ3＋Ｃ4）－（Ｃ1－Ｃ2）exp（2βlm(0)）", FONTAP)
            LINE6 = Size.Width

            ' The numerator leaves blanks where "(0)" belongs, and "(0)" is drawn over them 2 px
            ' higher. The numerator sits at +32, the main line at +44, the bar at +52 and the
            ' denominator at +56.
            g.DrawString("（Ｃ3＋Ｃ4）－（Ｃ1－Ｃ2）exp（2βlm     ）", FONTAP, System.Drawing.Brushes.Black, X5 + LINE3 + LINE4 + LINE6 / 2, Y5 + 32, stringFormat01)
            g.DrawString("(0)", FONTAP, System.Drawing.Brushes.Black, X5 + LINE3 + LINE4 + LINE5 - 8, Y5 + 30)
            g.DrawString("(1)", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 40)
            g.DrawString("βlm ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 44)
            g.DrawString("-1", FONTMP, System.Drawing.Brushes.Black, X5 + LINE3 + LINE4 - 16, Y5 + 42)
            g.DrawString("＝ tan ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2, Y5 + 44)
            g.DrawLine(Pens.Black, X5 + LINE3 + LINE4, Y5 + 52, X5 + LINE3 + LINE4 + LINE6, Y5 + 52)
            g.DrawString("（Ｃ3－Ｃ4）＋（Ｃ1＋Ｃ2）exp（2βlm     ）", FONTAP, System.Drawing.Brushes.Black, X5 + LINE3 + LINE4 + LINE6 / 2, Y5 + 56, stringFormat01)
            g.DrawString("(0)", FONTAP, System.Drawing.Brushes.Black, X5 + LINE3 + LINE4 + LINE5 - 8, Y5 + 54)
            g.DrawString("（逐次近似式）", FONTAP, System.Drawing.Brushes.Black, X5 + LINE3 + LINE4 + LINE6 + 16, Y5 + 44)

            ' PR(365) is the lm value shown as the result of the trial calculation. The same value
            ' is substituted into the moment formula below.
            g.DrawString("上記近似式より試算の結果　 lm ＝ " & PR(365) & " ｍ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 88)

            '*************************************
            Y5 = Y5 + 120
            '*************************************

            g.DrawString("    　〈 地中部最大曲げモーメント：Ｍm 〉", FONTAP, System.Drawing.Brushes.Black, 116, Y5)
            ' The widths are measured again for the Mm formula. LINE1 and LINE2 are kept for the
            ' numeric line below so its "＝" lines up under this one.
            Size = g.MeasureString("Ｍm ", FONTAP)
            LINE1 = Size.Width
            Size = g.MeasureString("Ｍm ＝ ", FONTAP)
            LINE2 = Size.Width
            Size = g.MeasureString(" β ", FONTAP)
            LINE3 = Size.Width
            Size = g.MeasureString("〔ｅ ", FONTAP)
            LINE4 = Size.Width
            Size = g.MeasureString("βlm ", FONTMP)
            LINE5 = Size.Width
            Size = g.MeasureString("〔ｅβlm(Ｃ1sinβlm－Ｃ2cosβlm)＋ｅ", FONTAP)
            LINE6 = Size.Width
            Size = g.MeasureString("〔ｅβlm(Ｃ1sinβlm－Ｃ2cosβlm)＋ｅ", FONTAP)
            LINE7 = Size.Width
            Size = g.MeasureString("－βlm ", FONTMP)
            LINE9 = Size.Width

            ' The 1/β fraction is centred over width LINE3, with its bar at Y5+48. Exponents in
            ' FONTMP are drawn 2 px above the main line (38 vs 40).
            g.DrawString("１", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            g.DrawString("βlm", FONTMP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 + LINE4, Y5 + 38)
            g.DrawString("-βlm", FONTMP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 + LINE6 - 0, Y5 + 38)
            g.DrawString("Ｍm ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 40)
            g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 40)
            g.DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            g.DrawString("〔ｅ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3, Y5 + 40)
            g.DrawString("(Ｃ1sinβlm－Ｃ2cosβlm)＋ｅ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 40)
            g.DrawString("(－Ｃ3sinβlm＋Ｃ4cosβlm)〕", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 + LINE6 + LINE9, Y5 + 40)
            g.DrawString("β", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)

            ' This is the same formula with numbers in place of symbols. PR(361) takes β's place,
            ' PR(365) takes lm's, PR(381)–PR(384) take C1–C4's, and PR(371) is the sine/cosine
            ' argument. LINE3 becomes the width of PR(361), so the bar of 1/β fits the number.
            Y5 = Y5 + 48
            Size = g.MeasureString(" " & PR(361) & " ", FONTAP)
            LINE3 = Size.Width
            Size = g.MeasureString(" ×〔ｅ ", FONTAP)
            LINE4 = Size.Width
            Size = g.MeasureString(" " & PR(361) & "×" & PR(365) & " ", FONTMP)
            LINE5 = Size.Width
            Size = g.MeasureString("(" & PR(381) & "×sin" & PR(371) & "－" & PR(382) & "×cos" & PR(371) & ")", FONTAP)
            LINE6 = Size.Width
            Size = g.MeasureString("(－" & PR(383) & "×sin" & PR(371) & "＋" & PR(384) & "×cos" & PR(371) & ")〕", FONTAP)
            LINE7 = Size.Width
            Size = g.MeasureString(" ＋ｅ ", FONTAP)
            LINE8 = Size.Width
            Size = g.MeasureString("－" & PR(361) & "×" & PR(365) & " ", FONTMP)
            LINE9 = Size.Width

            g.DrawString("1", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            g.DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            g.DrawString(PR(361) & "×" & PR(365), FONTMP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 + LINE4, Y5 + 38)
            g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 40)
            g.DrawString(" ×〔ｅ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3, Y5 + 40)
            g.DrawString("(" & PR(381) & "×sin" & PR(371) & "－" & PR(382) & "×cos" & PR(371) & ")", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5, Y5 + 40)
            g.DrawString(PR(361), FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
            ' The numeric expression is too long for one line, so the second term is wrapped to
            ' Y5+72. It starts at X5+LINE2, under the first term.
            g.DrawString("＋ｅ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2, Y5 + 72)
            g.DrawString("－" & PR(361) & "×" & PR(365), FONTMP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE8, Y5 + 70)
            g.DrawString("(－" & PR(383) & "×sin" & PR(371) & "＋" & PR(384) & "×cos" & PR(371) & ")〕", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE8 + LINE9, Y5 + 72)
            ' PR(366) is the resulting moment, with unit text BSE10. It is also the numerator of
            ' the bending-stress formula further down.
            g.DrawString("＝ " & PR(366) & BSE10, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 104)

            Y5 = Y5 + 136
        End If

        ' WOODNO is set from D(180) before Wood() is called. WOODNAME is printed only after that
        ' call, and WOODNO also selects the strength values below.
        WOODNO = D(180)
        Wood()

        g.DrawString("　　6.　くい本体の応力度計算", FONTAP, System.Drawing.Brushes.Black, 116, Y5)
        g.DrawString("    　　 ＊ くい木の諸元 ＊", FONTAP, System.Drawing.Brushes.Black, 116, Y5 + 32)
        g.DrawString("くい木の材種", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 64)
        ' LINE1 is the width of the longest label in this list, so every "：" column starts at the
        ' same x.
        Size = g.MeasureString("せん断強度(長期)", FONTAP)
        LINE1 = Size.Width
        g.DrawString("：" & WOODNAME, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 64)

        g.DrawString("断面計算末口径", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 96)
        ' D(1) picks the decimals for the diameter C(80)*C(112). For example, 1234.5 prints as
        ' "1,234.50" when D(1) = 1 and as "1,234.5" otherwise.
        If D(1) = 1 Then
            DAT1 = Format$(C(80) * C(112), "###,##0.00")
        Else
            DAT1 = Format$(C(80) * C(112), "###,##0.0")
        End If
        g.DrawString("：Ｄ＝ " & DAT1 & BSE12, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 96)

        g.DrawString("断面積", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 128)
        g.DrawString("：Ａ＝ " & PR(400) & BSE12, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 128)
        ' The superscript "2" is placed at the measured end of the value-plus-unit string, 2 px
        ' left and 2 px up, so it follows the unit.
        Size = g.MeasureString("：Ａ＝ " & PR(400) & BSE12, FONTAP)
        LINE2 = Size.Width
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 - 2, Y5 + 126)

        g.DrawString("断面係数", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 160)
        g.DrawString("：Ｚ＝ " & PR(402) & BSE12, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 160)
        Size = g.MeasureString("：Ｚ＝ " & PR(402) & BSE12, FONTAP)
        LINE2 = Size.Width
        ' LINE3, the width of "：σca", is the width of the symbol column for all four strength
        ' rows.
        Size = g.MeasureString("：σca", FONTAP)
        LINE3 = Size.Width
        g.DrawString("3", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 158)

        g.DrawString("圧縮強度(長期)", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 192)
        ' Each timber type has a block of five PR entries. Offsets +2 to +5 hold compression,
        ' tension, bending and shear strength, so WOODNO = 2 reads PR(12) to PR(15).
        DAT1 = PR(WOODNO * 5 + 2) & BSE6
        Size = g.MeasureString("＝ " & PR(WOODNO * 5 + 2) & BSE6, FONTAP)
        ' LINE4 is measured from the compression row only. All four values are drawn with
        ' stringFormat02 at the same x, X5+LINE1+LINE3+LINE4, and each superscript "2" is tied to
        ' that x.
        LINE4 = Size.Width

        g.DrawString("：σca", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 192)
        g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3, Y5 + 192)
        g.DrawString(DAT1, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 192, stringFormat02)
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 190)

        g.DrawString("引張強度(長期)", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 224)
        DAT1 = PR(WOODNO * 5 + 3) & BSE6
        g.DrawString("：σta", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 224)
        g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3, Y5 + 224)
        g.DrawString(DAT1, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 224, stringFormat02)
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 222)

        g.DrawString("曲げ強度(長期)", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 256)
        DAT1 = PR(WOODNO * 5 + 4) & BSE6
        g.DrawString("：σa", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 256)
        g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3, Y5 + 256)
        g.DrawString(DAT1, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 256, stringFormat02)
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 254)

        g.DrawString("せん断強度(長期)", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 288)
        DAT1 = PR(WOODNO * 5 + 5) & BSE6
        g.DrawString("：τa", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 288)
        g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3, Y5 + 288)
        g.DrawString(DAT1, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 288, stringFormat02)
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 286)

        '*************************************
        Y5 = Y5 + 320
        '*************************************


        g.DrawString("    　　 ＊ 曲げ応力度 ＊", FONTAP, System.Drawing.Brushes.Black, 116, Y5)
        Size = g.MeasureString("σ ", FONTAP)
        LINE1 = Size.Width
        Size = g.MeasureString("σ ＝ ", FONTAP)
        LINE2 = Size.Width
        Size = g.MeasureString(" Ｍ ", FONTAP)
        LINE3 = Size.Width

        ' σ = M/Z is drawn as a fraction at the same offsets as the earlier ones: numerator at
        ' +32, bar at +48, denominator at +48.
        g.DrawString("Ｍ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
        g.DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
        g.DrawString("σ ", FONTAP, System.Drawing.Brushes.Black, X5, Y5 + 40)
        g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 40)
        g.DrawString("Ｚ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
        ' PTEXT(78) holds PR(366) followed by "× 10". The shared PTEXT array is written here. The
        ' exponent BSE11 is drawn in FONTMP at the end of this text.
        PTEXT(78) = PR(366) & " × 10 "
        Size = g.MeasureString(PTEXT(78), FONTAP)
        LINE4 = Size.Width
        g.DrawString(PTEXT(78), FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
        g.DrawString(BSE11, FONTMP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)
        g.DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)

        g.DrawString("＝ ", FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 76)
        g.DrawString(PR(402), FONTAP, System.Drawing.Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
        ' PR(367) is the bending stress. It is compared in the next lines with the allowed stress
        ' PR(368).
        g.DrawString("＝ " & PR(367) & BSE6, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1, Y5 + 108)
        Size = g.MeasureString("＝ " & PR(367) & BSE6, FONTAP)
        LINE5 = Size.Width
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)
        ' The check uses the numbers C(67) and C(68), not the printed strings. When they are equal
        ' the result is "≦" and OK.
        If C(67) <= C(68) Then
            DAT1 = " ≦ σa＝ " & PR(368) & BSE6 & PPP & "OK"
        Else
            DAT1 = " ＞ σa＝ " & PR(368) & BSE6 & PPP & "NG"
        End If
        ' LINE6 is always measured from the "≦" text. The superscript after the unit therefore
        ' uses that width for both the OK and the NG line.
        Size = g.MeasureString(" ≦ σa＝ " & PR(368) & BSE6, FONTAP)
        LINE6 = Size.Width
        g.DrawString(DAT1, FONTAP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
        g.DrawString("2", FONTMP, System.Drawing.Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)

        ' This clears only the local variable. The Graphics object still belongs to the print
        ' event arguments and is not disposed here.
        g = Nothing
    End Sub

    ''' <summary>
    ''' Each tick sets DateTimePickerA back to today's date.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DateTimePickerA.Value = Today
    End Sub

    ''' <summary>
    ''' The dialog result is not checked, so FONTA takes FontDialogA.Font whether the user pressed
    ''' OK or Cancel.
    ''' </summary>
    Private Sub ButtonFA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFA.Click
        Try
            Me.FontDialogA.ShowEffects = True
            Me.FontDialogA.ShowDialog()
            FONTA = FontDialogA.Font
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' This block runs even if the font step failed. PageSet and Show rebuild the preview with
        ' the current fonts.
        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as ButtonFA_Click, for FONTB.
    ''' </summary>
    Private Sub ButtonFB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFB.Click
        Try
            Me.FontDialogB.ShowEffects = True
            Me.FontDialogB.ShowDialog()
            FONTB = FontDialogB.Font
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as ButtonFA_Click, for FONTC.
    ''' </summary>
    Private Sub ButtonFC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFC.Click
        Try
            Me.FontDialogC.ShowEffects = True
            Me.FontDialogC.ShowDialog()
            FONTC = FontDialogC.Font
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 入力：日付・ページ番号・フッターの設定をプレビューのシートに反映する。
    ''' </summary>
    Private Sub ButtonA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA.Click, ButtonB.Click, ButtonC.Click
        ' ButtonA, ButtonB and ButtonC share this refresh. The font and page-setup handlers also
        ' call it directly after changing settings.
        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' FONTST is stored from the dialog and the preview is refreshed through ButtonA_Click. As
    ''' above, the dialog result is not checked.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Me.FontDialog1.ShowEffects = True
            Me.FontDialog1.ShowDialog()
            FONTST = FontDialog1.Font
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ButtonA_Click(sender, e)
    End Sub

    ''' <summary>
    ''' ページ設定：PPrintSetting を変更し、PrintArea がその余白で枠を取り直す。
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            ' The dialog edits the PPrintSetting object it is given. The refresh after it applies
            ' those settings whether or not the dialog was confirmed.
            Me.PageSetupDialog1.PageSettings = PPrintSetting
            Me.PageSetupDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ButtonA_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 倍率：自動は AutoZoom、500% ... 10% はその倍率。
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        ' Any entry other than "自動" is read with Val, which parses the leading digits. For
        ' example, "150%" gives 150, and 150 / 100 is a zoom of 1.5.
        If ComboBox6.SelectedItem = "自動" Then
            PrintPreviewControl1.AutoZoom = True
        Else
            PrintPreviewControl1.Zoom = Val(ComboBox6.SelectedItem) / 100
        End If
    End Sub

    ''' <summary>
    ''' Closing the form ends the preview.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ComboBox6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.Enter, ComboBoxA1.Enter, ComboBoxA2.Enter, ComboBoxB1.Enter, ComboBoxB2.Enter, ComboBoxC.Enter

    End Sub

    Private Sub GOPRI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click, PrintPreviewControl1.Click

    End Sub

    Private Sub CheckBoxA_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxA.CheckedChanged
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' The first two characters of the selected entry are parsed as a number. For example, "05
        ' …" gives 5, and non-numeric text gives 0. A value outside NumericUpDown1's
        ' Minimum–Maximum range raises an exception.
        Dim item As Object = ListBox1.SelectedItem
        NumericUpDown1.Value = Val(Microsoft.VisualBasic.Left(item, 2))

        ' PageSet runs straight after the value changes, so the preview shows the new number.
        ' Unlike the buttons, this handler does not call Show.
        PageSet()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
