Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------
    Private Sub PageFootor(ByVal PF As System.Drawing.Graphics)
        ' Every MeasureString call inside this block measures STRC in FONTC on PF, so the
        ' underline and frame always size themselves to the same text and font that DrawString
        ' uses.
        With PF
            ' STRC holds the footer text for all four alignment cases. Nothing is drawn for any
            ' ComboBoxC.Text other than "", 右端, 中央 and 左端, because no Case matches.
            Dim STRC As String
            ' Each alignment case uses its own pair of entries.
            Dim X(9) As Integer
            ' The offsets are set before the CheckBoxC test, so CXXX and CYYY are updated even on
            ' a call that draws no footer.
            If CheckBoxCS.Checked = True Then
                ' The Text is converted to Integer implicitly, which needs Option Strict Off. The
                ' offsets are fields and are overwritten on every call.
                CXXX = NumericUpDownCX.Text
                ' NumericUpDownCY feeds the vertical offset in the same way. A positive value
                ' moves the footer down the page.
                CYYY = NumericUpDownCY.Text
            Else
                ' With the offset turned off, the footer sits at its default position.
                CXXX = 0
                CYYY = 0
            End If
            ' An empty TextBoxC still reaches DrawString. In that case the underline and frame
            ' take whatever size MeasureString returns for an empty string.
            STRC = TextBoxC.Text
            ' When the footer is off, the method leaves the page untouched apart from the offset
            ' fields set above.
            If CheckBoxC.Checked = True Then

                ' An empty selection is drawn exactly like 中央, centred on the page.
                Select Case ComboBoxC.Text
                    ' "" and 中央 fill different slots of X, X(0) and X(1) against X(4) and X(5),
                    ' but they compute the same values. Change both cases together to keep them
                    ' alike.
                    Case ""
                        ' The Double result is rounded back to Integer with banker's rounding.
                        ' With CXXX at 0, a width of 825 gives 412.5, stored as 412, and a width
                        ' of 827 gives 413.5, stored as 414.
                        X(0) = PAPERSIZEWIDTH / 2 + CXXX
                        ' The footer top is 10 units below YYTOP + YYHEIGHT. For example, YYTOP
                        ' 100 and YYHEIGHT 900 put it at 1010 before the CYYY offset is added.
                        X(1) = YYTOP + YYHEIGHT + 10 + CYYY
                        ' DrawString takes the Integer anchors widened to Single. The underline
                        ' and frame below use the same anchors, so they move with any CXXX or CYYY
                        ' offset.
                        .DrawString(STRC, FONTC, Brushes.Black, X(0), X(1), stringFormat01)
                        '下線。
                        If CheckBoxCU.Checked = True Then
                            ' The underline runs from X minus half the measured width to X plus
                            ' half of it. It lines up with the text only while stringFormat01
                            ' centres the text horizontally on X(0). It lies along the bottom of
                            ' the measured box, which includes the padding MeasureString adds, so
                            ' it sits slightly below the glyphs.
                            .DrawLine(Pens.Black, X(0) - .MeasureString(STRC, FONTC).Width / 2, X(1) + .MeasureString(STRC, FONTC).Height, X(0) + .MeasureString(STRC, FONTC).Width / 2, X(1) + .MeasureString(STRC, FONTC).Height)
                        End If
                        '枠。
                        If CheckBoxCB.Checked = True Then
                            ' The frame has the measured size, with its top at X(1), the same
                            ' point the text is drawn from.
                            .DrawRectangle(Pens.Black, X(0) - .MeasureString(STRC, FONTC).Width / 2, X(1), .MeasureString(STRC, FONTC).Width, .MeasureString(STRC, FONTC).Height)
                        End If
                    ' Right alignment uses slots X(2) and X(3). The anchor is the right margin
                    ' line worked out by PrintArea, shifted by CXXX.
                    Case "右端"
                        ' XXBOTTOM is subtracted from the page width to give the right anchor. The
                        ' text, underline and frame all end at X(2) and extend leftwards. They
                        ' match only while stringFormat02 aligns the text's right edge on that
                        ' point.
                        X(2) = PAPERSIZEWIDTH - XXBOTTOM + CXXX
                        ' All four cases use the same vertical formula. CornerString also places
                        ' its bottom corners at YYTOP + YYHEIGHT + 10 plus an offset, so a
                        ' bottom-corner date or page number starts at the same y as this footer.
                        X(3) = YYTOP + YYHEIGHT + 10 + CYYY
                        ' With stringFormat02 the text extends to the left of X(2), so the two
                        ' MeasureString-based shapes below start at X(2) minus the width.
                        .DrawString(STRC, FONTC, Brushes.Black, X(2), X(3), stringFormat02)
                        '下線。
                        If CheckBoxCU.Checked = True Then
                            ' The underline runs the full measured width, from X(2) - width to
                            ' X(2), at the bottom of the measured box.
                            .DrawLine(Pens.Black, X(2) - .MeasureString(STRC, FONTC).Width, X(3) + .MeasureString(STRC, FONTC).Height, X(2), X(3) + .MeasureString(STRC, FONTC).Height)
                        End If
                        '枠。
                        If CheckBoxCB.Checked = True Then
                            ' The frame's left edge is X(2) - width and its width is the measured
                            ' width, so its right edge is exactly X(2).
                            .DrawRectangle(Pens.Black, X(2) - .MeasureString(STRC, FONTC).Width, X(3), .MeasureString(STRC, FONTC).Width, .MeasureString(STRC, FONTC).Height)
                        End If

                    ' Centred alignment, geometry identical to the "" case above.
                    Case "中央"
                        ' For example, a PAPERSIZEWIDTH of 850 and a CXXX of 0 give a centre of
                        ' 425.
                        X(4) = PAPERSIZEWIDTH / 2 + CXXX
                        ' Same footer top as every other case: frame bottom plus 10 plus CYYY.
                        X(5) = YYTOP + YYHEIGHT + 10 + CYYY
                        ' stringFormat01 is the same format the "" case uses, so the underline and
                        ' frame below are offset by half the width on each side.
                        .DrawString(STRC, FONTC, Brushes.Black, X(4), X(5), stringFormat01)
                        '下線。
                        If CheckBoxCU.Checked = True Then
                            ' The underline spans X(4) ± width / 2, the same span as in the ""
                            ' case.
                            .DrawLine(Pens.Black, X(4) - .MeasureString(STRC, FONTC).Width / 2, X(5) + .MeasureString(STRC, FONTC).Height, X(4) + .MeasureString(STRC, FONTC).Width / 2, X(5) + .MeasureString(STRC, FONTC).Height)
                        End If
                        '枠。
                        If CheckBoxCB.Checked = True Then
                            ' The frame starts half a width left of X(4) and is one full width
                            ' wide.
                            .DrawRectangle(Pens.Black, X(4) - .MeasureString(STRC, FONTC).Width / 2, X(5), .MeasureString(STRC, FONTC).Width, .MeasureString(STRC, FONTC).Height)
                        End If

                    ' Left alignment uses slots X(6) and X(7). The anchor XXTOP is the left edge
                    ' of the frame PrintArea computes, 20 units left of the margin.
                    Case "左端"
                        ' XXTOP is the left anchor. The underline and frame start at X(6) and
                        ' extend rightwards, which matches the text while stringFormat03 puts its
                        ' left edge there.
                        X(6) = XXTOP + CXXX
                        ' The vertical placement repeats the shared footer formula.
                        X(7) = YYTOP + YYHEIGHT + 10 + CYYY
                        ' stringFormat03 is used only here. The underline and frame below start at
                        ' X(6) and take their length from MeasureString.
                        .DrawString(STRC, FONTC, Brushes.Black, X(6), X(7), stringFormat03)
                        '下線。
                        If CheckBoxCU.Checked = True Then
                            ' The underline starts at X(6) and ends one measured width to the
                            ' right, at the bottom of the measured box.
                            .DrawLine(Pens.Black, X(6), X(7) + .MeasureString(STRC, FONTC).Height, X(6) + .MeasureString(STRC, FONTC).Width, X(7) + .MeasureString(STRC, FONTC).Height)
                        End If
                        '枠。
                        If CheckBoxCB.Checked = True Then
                            ' The frame's top-left corner is (X(6), X(7)), the same point passed
                            ' to DrawString.
                            .DrawRectangle(Pens.Black, X(6), X(7), .MeasureString(STRC, FONTC).Width, .MeasureString(STRC, FONTC).Height)
                        End If

                End Select
            End If
        End With
    End Sub
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' 用紙枠取：ページ設定（PPrintSetting）から枠と余白の位置を求める。PrintDocument1_PrintPage
    ''' が e から求めるのと同じく、枠は余白の内側を四方に 20 広げたもの（単位は 1/100 インチ）。
    ''' </summary>
    Private Sub PrintArea(ByVal PA As System.Drawing.Graphics)
        ' These fields are shared by GridLine, PageFootor and CornerString, so each page handler
        ' must call PrintArea before any of them, as PrintDocument7_PrintPage does. The Graphics
        ' argument takes no part in the result.
        With PPrintSetting
            ' PaperSize reports the paper's own width and height, which do not swap when Landscape
            ' is set. PW and PH below do the swapping.
            PAPERSIZEWIDTH = .PaperSize.Width
            PAPERSIZEHEIGHT = .PaperSize.Height
            '用紙の向きを考えたページの幅と高さ
            Dim PW As Integer = If(.Landscape, PAPERSIZEHEIGHT, PAPERSIZEWIDTH)
            Dim PH As Integer = If(.Landscape, PAPERSIZEWIDTH, PAPERSIZEHEIGHT)
            ' Portrait example: paper 850 by 1100 with every margin at 100 gives XXTOP 80 and
            ' YYTOP 80.
            XXTOP = .Margins.Left - 20
            YYTOP = .Margins.Top - 20
            ' Same example: 850 - 100 - 100 + 40 = 690 wide. The frame's right edge, XXTOP +
            ' XXWIDTH, works out to PW - Margins.Right + 20, which is 770.
            XXWIDTH = PW - .Margins.Left - .Margins.Right + 40
            ' Same example: 1100 - 200 + 40 = 940 high, so the frame bottom YYTOP + YYHEIGHT is
            ' 1020, and the footer top is 1030 before any offset.
            YYHEIGHT = PH - .Margins.Top - .Margins.Bottom + 40
            ' XXBOTTOM is chosen so that PAPERSIZEWIDTH - XXBOTTOM always equals PW -
            ' Margins.Right. Portrait: 850 - 100 = 750. Landscape: XXBOTTOM = 850 - 1100 + 100 =
            ' -150, and 850 + 150 = 1000 = 1100 - 100.
            XXBOTTOM = PAPERSIZEWIDTH - PW + .Margins.Right
            ' In the same way, PAPERSIZEHEIGHT - YYBOTTOM equals PH - Margins.Bottom. In the
            ' landscape example YYBOTTOM is 1100 - 850 + 100 = 350.
            YYBOTTOM = PAPERSIZEHEIGHT - PH + .Margins.Bottom
        End With
    End Sub
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' 枠線：WAKUSEN = 1 のとき用紙枠を描き、2 のときは描かない。
    ''' </summary>
    Private Sub GridLine(ByVal GL As System.Drawing.Graphics)
        ' Any WAKUSEN value other than 1 draws nothing, not just 2.
        If WAKUSEN = 1 Then
            ' The rectangle lies 20 units outside the margins on every side. In the portrait
            ' example it is 80, 80, 690 by 940.
            GL.DrawRectangle(Pens.Black, XXTOP, YYTOP, XXWIDTH, YYHEIGHT)
        End If
    End Sub
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' 日付の印刷：DateTimePickerA の日付を ComboBoxA1 の書式で、ComboBoxA2 の位置に書く。
    ''' 書式・位置が空のときは一覧の最初の項目と同じに扱う。
    ''' </summary>
    Private Sub DateTime(ByVal DT As System.Drawing.Graphics)
        ' When CheckBoxA is off, AXXX and AYYY keep whatever values an earlier call left in them,
        ' because they are only assigned inside this block.
        If CheckBoxA.Checked = True Then
            If CheckBoxAS.Checked = True Then
                ' The NumericUpDown text becomes the horizontal offset that CornerString adds to
                ' its x position. Positive values move right.
                AXXX = NumericUpDownAX.Text
                AYYY = NumericUpDownAY.Text
            Else
                AXXX = 0
                AYYY = 0
            End If
            ' An empty format falls back to the first list item. A typed format that is not in the
            ' list is used as it stands.
            Dim FORM1 As String = ComboBoxA1.Text
            If FORM1 = "" Then FORM1 = ComboBoxA1.Items(0)
            ' VB's Format applies the text of FORM1 as a .NET date format string. ComboBoxA2.Text
            ' selects the corner, and any text CornerString does not recognise prints at the top
            ' right.
            CornerString(DT, Format(DateTimePickerA.Value, FORM1), FONTA, ComboBoxA2.Text, AXXX, AYYY, CheckBoxAU.Checked, CheckBoxAB.Checked)
        End If
    End Sub
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' ページ番号の印刷：ComboBoxB1 の書式の XX をシート番号 BPNON に置き換え、ComboBoxB2 の位置に書く。
    ''' </summary>
    Private Sub PageNomber(ByVal PN As System.Drawing.Graphics)
        ' BPNON is set by PageSet before the document is shown, so the number printed here is the
        ' preview page number, not the PNO counter that the page handler increments.
        If CheckBoxB.Checked = True Then
            If CheckBoxBS.Checked = True Then
                ' The horizontal offset for the page number, read in the same way as the date
                ' offsets.
                BXXX = NumericUpDownBX.Text
                BYYY = NumericUpDownBY.Text
            Else
                BXXX = 0
                BYYY = 0
            End If
            Dim FORM1 As String = ComboBoxB1.Text
            ' An empty page-number format falls back to the first list item of ComboBoxB1.
            If FORM1 = "" Then FORM1 = ComboBoxB1.Items(0)
            ' "00" pads to at least two digits, so 7 prints as 07 and 12 as 12. Replace is
            ' case-sensitive and swaps every XX, so "- XX -" becomes "- 07 -". A format without XX
            ' prints unchanged.
            CornerString(PN, Replace(FORM1, "XX", Format(BPNON, "00")), FONTB, ComboBoxB2.Text, BXXX, BYYY, CheckBoxBU.Checked, CheckBoxBB.Checked)
        End If
    End Sub
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' 用紙枠の角（右上・左上・右下・左下、空は右上）に文字を書く。上は枠の上 10、下は枠の下 10、
    ''' 左端は XXTOP、右端は PageFootor と同じく PAPERSIZEWIDTH - XXBOTTOM にそろえ、DX・DY だけ動かす。
    ''' </summary>
    Private Sub CornerString(ByVal CS As System.Drawing.Graphics, ByVal STR As String, ByVal FONTX As Font, ByVal CORNER As String, ByVal DX As Integer, ByVal DY As Integer, ByVal UNDERLINE As Boolean, ByVal BOX As Boolean)
        ' The text is measured once, and that size positions the text and sizes the underline and
        ' frame.
        Dim SZ As SizeF = CS.MeasureString(STR, FONTX)
        ' The default x right-aligns the text on the right margin line. In the portrait example a
        ' 100-wide string starts at 750 - 100 = 650.
        Dim XL As Single = PAPERSIZEWIDTH - XXBOTTOM - SZ.Width + DX
        ' The default y puts the bottom of the measured box 10 above the frame top. With YYTOP 80
        ' and a height of 20 the text starts at 50.
        Dim YT As Single = YYTOP - 10 - SZ.Height + DY
        ' Left corners drop the width subtraction, so the text starts at the frame's left edge.
        If CORNER = "左上" Or CORNER = "左下" Then XL = XXTOP + DX
        ' Bottom corners put the top of the text 10 below the frame bottom. Any other CORNER
        ' value, "" and 右上 included, keeps both defaults, which gives the top right.
        If CORNER = "右下" Or CORNER = "左下" Then YT = YYTOP + YYHEIGHT + 10 + DY
        ' No StringFormat is passed, so (XL, YT) is the top-left of the layout box, which matches
        ' the box MeasureString reported.
        CS.DrawString(STR, FONTX, Brushes.Black, XL, YT)
        '下線。
        If UNDERLINE = True Then CS.DrawLine(Pens.Black, XL, YT + SZ.Height, XL + SZ.Width, YT + SZ.Height)
        '枠。
        If BOX = True Then CS.DrawRectangle(Pens.Black, XL, YT, SZ.Width, SZ.Height)
    End Sub
    '----------------------------------------------------------------------------------
    Private Sub PageSet()
        ' Only layouts 5 and 6 are handled. For any other PageCount(4) value the preview is left
        ' as it was. Under layout 5 the page numbers run from 0 to 14.
        If PageCount(4) = 5 Then
            ' Value is a Decimal. A number with no matching Case, such as 15 or 16 under this
            ' layout or a fractional value, does nothing and keeps the current page.
            Select Case NumericUpDown1.Value
                ' Page numbers do not follow the document field numbers. In both layouts page 0 is
                ' PrintDocument26 and page 2 is PrintDocument23.
                Case 0
                    ' Catch A assigns to this variable, which is declared before the Try. Each
                    ' Case declares its own A.
                    Dim A As Exception
                    ' Only the document assignment and Show are guarded. After an error the
                    ' message is shown and the preview steps below still run.
                    Try
                        ' BPNON is set before the document is assigned, so it already holds the
                        ' new page number when the preview renders.
                        BPNON = 0
                        ' Page 0 shows PrintDocument26 in both layouts.
                        PrintPreviewControl1.Document = PrintDocument26
                        ' This makes the form visible if it is not already showing.
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    ' This forces the document's print events to run again, so changed footer
                    ' settings appear even when the same document is selected again.
                    PrintPreviewControl1.InvalidatePreview()
                    ' The preview control is made visible on every page change, whatever its state
                    ' before.
                    PrintPreviewControl1.Visible = True
                    ' One page is shown across.
                    PrintPreviewControl1.Columns = 1
                Case 1
                    Dim A As Exception
                    Try
                        BPNON = 1
                        ' Page 1 is PrintDocument1, so here the page number and the document
                        ' number agree.
                        PrintPreviewControl1.Document = PrintDocument1
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 2
                    Dim A As Exception
                    Try
                        BPNON = 2
                        ' PrintDocument23 sits between PrintDocument1 and PrintDocument2 in page
                        ' order.
                        PrintPreviewControl1.Document = PrintDocument23
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 3
                    Dim A As Exception
                    Try
                        BPNON = 3
                        ' From page 3 to page 6 the document number is one less than the page
                        ' number.
                        PrintPreviewControl1.Document = PrintDocument2
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 4
                    Dim A As Exception
                    Try
                        BPNON = 4
                        PrintPreviewControl1.Document = PrintDocument3
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 5
                    Dim A As Exception
                    Try
                        BPNON = 5
                        PrintPreviewControl1.Document = PrintDocument4
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 6
                    Dim A As Exception
                    Try
                        BPNON = 6
                        PrintPreviewControl1.Document = PrintDocument5
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 7
                    Dim A As Exception
                    Try
                        BPNON = 7
                        ' Page 7 is the load summary sheet, PrintDocument7. Its handler also
                        ' prints Str(BPNON) at the bottom left, which gives " 7" here.
                        PrintPreviewControl1.Document = PrintDocument7
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 8
                    Dim A As Exception
                    Try
                        BPNON = 8
                        ' Pages 8 to 10 keep the page number equal to the document number.
                        PrintPreviewControl1.Document = PrintDocument8
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 9
                    Dim A As Exception
                    Try
                        BPNON = 9
                        PrintPreviewControl1.Document = PrintDocument9
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 10
                    Dim A As Exception
                    Try
                        BPNON = 10
                        PrintPreviewControl1.Document = PrintDocument10
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 11
                    Dim A As Exception
                    Try
                        BPNON = 11
                        ' After PrintDocument10 the sequence jumps to PrintDocument20, which
                        ' becomes page 11.
                        PrintPreviewControl1.Document = PrintDocument20
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 12
                    Dim A As Exception
                    Try
                        BPNON = 12
                        PrintPreviewControl1.Document = PrintDocument21
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 13
                    Dim A As Exception
                    Try
                        BPNON = 13
                        PrintPreviewControl1.Document = PrintDocument22
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 14
                    Dim A As Exception
                    Try
                        BPNON = 14
                        ' PrintDocument25 is the last page of layout 5. PrintDocument24 appears
                        ' only in layout 6.
                        PrintPreviewControl1.Document = PrintDocument25
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1


            End Select

            '----------------------------------------------
        ElseIf PageCount(4) = 6 Then
            ' Layout 6 adds PrintDocument11 and PrintDocument24 as pages 7 and 8. The documents
            ' that are pages 7 to 14 under layout 5 therefore move to pages 9 to 16 here.
            Select Case NumericUpDown1.Value
                Case 0
                    Dim A As Exception
                    Try
                        BPNON = 0
                        ' Pages 0 to 6 of layout 6 match layout 5 exactly.
                        PrintPreviewControl1.Document = PrintDocument26
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 1
                    Dim A As Exception
                    Try
                        BPNON = 1
                        PrintPreviewControl1.Document = PrintDocument1
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 2
                    Dim A As Exception
                    Try
                        BPNON = 2
                        PrintPreviewControl1.Document = PrintDocument23
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 3
                    Dim A As Exception
                    Try
                        BPNON = 3
                        PrintPreviewControl1.Document = PrintDocument2
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 4
                    Dim A As Exception
                    Try
                        BPNON = 4
                        PrintPreviewControl1.Document = PrintDocument3
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 5
                    Dim A As Exception
                    Try
                        BPNON = 5
                        PrintPreviewControl1.Document = PrintDocument4
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 6
                    Dim A As Exception
                    Try
                        BPNON = 6
                        PrintPreviewControl1.Document = PrintDocument5
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 7
                    Dim A As Exception
                    Try
                        BPNON = 7
                        ' PrintDocument11 is added as page 7 of this layout. Layout 5 does not
                        ' show it.
                        PrintPreviewControl1.Document = PrintDocument11
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 8
                    Dim A As Exception
                    Try
                        BPNON = 8
                        ' PrintDocument24 is added as page 8.
                        PrintPreviewControl1.Document = PrintDocument24
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 9
                    Dim A As Exception
                    Try
                        BPNON = 9
                        ' The load summary sheet moves to page 9 here, so PageNomber prints 09 and
                        ' the handler's own number at the bottom left reads " 9".
                        PrintPreviewControl1.Document = PrintDocument7
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 10
                    Dim A As Exception
                    Try
                        BPNON = 10
                        PrintPreviewControl1.Document = PrintDocument8
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 11
                    Dim A As Exception
                    Try
                        BPNON = 11
                        PrintPreviewControl1.Document = PrintDocument9
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 12
                    Dim A As Exception
                    Try
                        BPNON = 12
                        PrintPreviewControl1.Document = PrintDocument10
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 13
                    Dim A As Exception
                    Try
                        BPNON = 13
                        ' PrintDocument20 becomes page 13, two pages later than in layout 5.
                        PrintPreviewControl1.Document = PrintDocument20
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 14
                    Dim A As Exception
                    Try
                        BPNON = 14
                        PrintPreviewControl1.Document = PrintDocument21
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 15
                    Dim A As Exception
                    Try
                        BPNON = 15
                        PrintPreviewControl1.Document = PrintDocument22
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 16
                    Dim A As Exception
                    Try
                        BPNON = 16
                        ' Page 16 is the last one this layout handles, PrintDocument25, which is
                        ' page 14 in layout 5.
                        PrintPreviewControl1.Document = PrintDocument25
                        Me.Show()
                    Catch A
                        MessageBox.Show(A.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1

            End Select

        End If
    End Sub
    '----------------------------------------------------------------------------------
End Class
