' 印刷画面（GOPRI）のプレビュー：目次、各シート、日付・ページ番号・フッター・枠線
Module GopriTests

    ' シート番号 → PrintDocument の番号（PageSet と Button1_Click の表）
    ReadOnly Layout5() As Integer = {26, 1, 23, 2, 3, 4, 5, 7, 8, 9, 10, 20, 21, 22, 25}
    ''' <summary>
    ''' Layout5 has 15 entries for sheets 0-14 and Layout6 17 for sheets 0-16; Layout6 inserts 11
    ''' and 24 after sheet 6, so sheet 7 is PrintDocument7 in layout 5 but PrintDocument11 in layout
    ''' 6.
    ''' </summary>
    ReadOnly Layout6() As Integer = {26, 1, 23, 2, 3, 4, 5, 11, 24, 7, 8, 9, 10, 20, 21, 22, 25}

    Function All() As Dictionary(Of String, Action)
        Return New Dictionary(Of String, Action) From {
            {"GOPRI fills the contents list for PageCount(4) 5 and 6", AddressOf ContentsList},
            {"each contents entry shows its sheet", AddressOf ContentsEntriesShowTheirSheets},
            {"every sheet 0-14 renders in tf units without surcharge soil", Sub() AllSheetsRender("sample.dat", Layout5, "tf")},
            {"every sheet 0-16 renders in kN units with surcharge soil", Sub() AllSheetsRender("surcharge-si.dat", Layout6, "kN")},
            {"date: position, offset, underline and box", AddressOf DateOption},
            {"page number and footer are drawn where their combo boxes say", AddressOf PageNumberAndFooter},
            {"the font chosen with フォント設定 is used on the sheet shown", AddressOf FontButton},
            {"枠線の有無: Yes draws the frame, No leaves it off", AddressOf FrameLines},
            {"ページ設定: the frame follows the margins", AddressOf PageSetup}
        }
    End Function

    Function Doc(ByVal G As GOPRI, ByVal N As Integer) As PrintDocument
        ' The property PrintDocumentN is found by reflection, public or not, so N is the form's
        ' document number, for example 26 for sheet 0.
        Return GetType(GOPRI).GetProperty("PrintDocument" & N, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(G)
    End Function

    ''' <summary>利用者と同じく、スピナーでシートを選び 枠線の有無の設定 で表示し直す（枠線有り）。</summary>
    Sub ShowSheet(ByVal G As GOPRI, ByVal N As Integer, Optional ByVal FRAME As String = "Yes")
        G.NumericUpDown1.Value = N
        ' Button6 asks a Yes/No question, which AnswerDialog answers with FRAME; the preview is
        ' then redrawn for the new sheet.
        AnswerDialog(FRAME, AddressOf G.Button6.PerformClick)
    End Sub

    Sub ContentsList()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ' Layout 5 gives 27 list entries and layout 6 gives 34, and the last entries begin with
        ' the final sheet numbers 14 and 16.
        Check(PageCount(4) = 5 AndAlso G.ListBox1.Items.Count = 27, "layout 5 list: " & G.ListBox1.Items.Count)
        Check(G.ListBox1.Items(26).ToString().StartsWith("14:"), "last entry")
        Check(G.PrintPreviewControl1.Document Is G.PrintDocument1, "sheet 1 is shown first")
        G.Dispose()
        UseSample("surcharge-si.dat")
        G = OpenGopri()
        Check(PageCount(4) = 6 AndAlso G.ListBox1.Items.Count = 34, "layout 6 list: " & G.ListBox1.Items.Count)
        Check(G.ListBox1.Items(33).ToString().StartsWith("16:"), "last entry")
    End Sub

    Sub ContentsEntriesShowTheirSheets()
        For Each T In {Tuple.Create("sample.dat", Layout5), Tuple.Create("surcharge-si.dat", Layout6)}
            UseSample(T.Item1)
            Dim G As GOPRI = OpenGopri()
            For I = 0 To G.ListBox1.Items.Count - 1
                Dim ITEM As String = G.ListBox1.Items(I).ToString()
                ' Blank separator entries are skipped; for the others, Val reads the two-character
                ' prefix, so "3:" gives 3 and "14" gives 14.
                If ITEM = "" Then Continue For
                G.ListBox1.SelectedIndex = I
                Dim N As Integer = Val(Left(ITEM, 2))
                ' Selecting an entry must move the spinner to that sheet and preview the document
                ' that the layout table maps it to.
                Check(G.NumericUpDown1.Value = N AndAlso G.PrintPreviewControl1.Document Is Doc(G, T.Item2(N)), T.Item1 & ": " & ITEM)
            Next
            G.Dispose()
        Next
    End Sub

    Sub AllSheetsRender(ByVal FILE As String, ByVal LAYOUT() As Integer, ByVal UNIT As String)
        UseSample(FILE)
        Dim G As GOPRI = OpenGopri()
        ' BSE1 is the unit label with one space on each side, for example " tf ".
        Check(BSE1 = " " & UNIT & " ", "units " & BSE1)
        For N = 0 To LAYOUT.Length - 1
            ShowSheet(G, N)
            Check(G.PrintPreviewControl1.Document Is Doc(G, LAYOUT(N)), "sheet " & N & " document")
            Dim B As Bitmap = Render(G)
            ' 本文と図がある（枠の内側に 2000 画素以上の墨）
            Check(Ink(B, New Rectangle(90, 90, 640, 980)) > 2000, "sheet " & N & " is empty")
            ' PR and PTEXT hold the drawn strings; Nothing entries pass, but no text may show NaN,
            ' ∞ or Infinity, which is how a double formats those values.
            For Each S In PR.Concat(PTEXT)
                Check(S Is Nothing OrElse Not (S.Contains("NaN") OrElse S.Contains("∞") OrElse S.Contains("Infinity")), "sheet " & N & ": " & S)
            Next
        Next
    End Sub

    ' 枠の外側、四隅と下端の帯（A4 縦、余白 100、枠は 80-747 × 80-1089）
    ReadOnly TopRight As New Rectangle(450, 20, 320, 60)
    ''' <summary>
    ''' Each band is 320 by 60 pixels; TopRight spans x 450-769 and y 20-79, just above the frame
    ''' top at 80, and the bottom bands start at y 1090, just below the frame bottom at 1089.
    ''' </summary>
    ReadOnly TopLeft As New Rectangle(60, 20, 320, 60)
    ReadOnly BottomRight As New Rectangle(450, 1090, 320, 60)
    ReadOnly BottomLeft As New Rectangle(60, 1090, 320, 60)

    Sub DateOption()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ShowSheet(G, 1)
        Dim PLAIN As Bitmap = Render(G)
        G.CheckBoxA.Checked = True
        G.ComboBoxA1.SelectedIndex = 1
        G.ComboBoxA2.SelectedItem = "右上"
        G.ButtonA.PerformClick()
        Dim TR As Bitmap = Render(G)
        ' The chosen corner must gain more than 50 changed pixels while the other corner stays
        ' identical to the plain render.
        Check(Diff(PLAIN, TR, TopRight) > 50 AndAlso Diff(PLAIN, TR, TopLeft) = 0, "右上")
        G.ComboBoxA2.SelectedItem = "左下"
        G.ButtonA.PerformClick()
        Dim BL As Bitmap = Render(G)
        Check(Diff(PLAIN, BL, BottomLeft) > 50 AndAlso Diff(PLAIN, BL, TopRight) = 0, "左下")
        ' Timer1 が刻んだ後に描かれる日付は今日のもの
        Dim UNTIL As Date = Now.AddMilliseconds(500)
        Do While Now < UNTIL
            ' DoEvents is what lets a Forms timer tick on this thread, so pumping messages for 500
            ' ms gives Timer1 its chance to run.
            Application.DoEvents()
        Loop
        Dim TICKED As Bitmap = Render(G)
        G.DateTimePickerA.Value = Today
        ' Setting the picker to Today must leave the band unchanged, which shows that the date
        ' drawn after the tick was already today's.
        Check(Diff(TICKED, Render(G), BottomLeft) = 0, "the date drawn is not today's")
        G.CheckBoxAU.Checked = True
        G.CheckBoxAB.Checked = True
        G.ButtonA.PerformClick()
        ' Underline and box must add more than 100 dark pixels to the bottom-left band.
        Check(Ink(Render(G), BottomLeft) > Ink(BL, BottomLeft) + 100, "underline and box")
        ' 配置変更：X を 100 右へ動かすと左下の角から出る
        G.CheckBoxAS.Checked = True
        G.NumericUpDownAX.Value = 100
        G.ButtonA.PerformClick()
        ' The 60 by 60 square is the corner end of BottomLeft, x 60-119; once the date has moved
        ' 100 to the right, that square must hold no ink.
        Check(Ink(Render(G), New Rectangle(60, 1090, 60, 60)) = 0, "offset did not move the date")
        G.CheckBoxA.Checked = False
        G.ButtonA.PerformClick()
        ' 827 by 1169 is the whole A4 page at 100 pixels per inch, so with the date turned off
        ' nothing may differ from the plain render.
        Check(Diff(PLAIN, Render(G), New Rectangle(0, 0, 827, 1169)) = 0, "unticked date still drawn")
    End Sub

    Sub PageNumberAndFooter()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ShowSheet(G, 1)
        Dim PLAIN As Bitmap = Render(G)
        G.CheckBoxB.Checked = True
        G.ComboBoxB1.SelectedIndex = 0
        G.ComboBoxB2.SelectedItem = "右下"
        G.ButtonB.PerformClick()
        Dim B As Bitmap = Render(G)
        Check(Diff(PLAIN, B, BottomRight) > 50 AndAlso Diff(PLAIN, B, TopLeft) = 0, "page number 右下")
        G.CheckBoxB.Checked = False
        G.CheckBoxC.Checked = True
        G.ComboBoxC.SelectedItem = "左端"
        G.ButtonC.PerformClick()
        B = Render(G)
        Check(Diff(PLAIN, B, BottomLeft) > 50 AndAlso Diff(PLAIN, B, BottomRight) = 0, "footer 左端")
    End Sub

    Sub FontButton()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ShowSheet(G, 3)
        G.CheckBoxA.Checked = True
        G.ComboBoxA2.SelectedItem = "左上"
        G.ButtonA.PerformClick()
        ' The dark pixel count with the default font is the baseline; the 24-point font must more
        ' than double it.
        Dim SMALL As Integer = Ink(Render(G), TopLeft)
        G.FontDialogA.Font = New Font("IPAGothic", 24)
        ' A font set on FontDialogA before it opens is what OK returns, so the program receives
        ' that font.
        AnswerDialog("OK", AddressOf G.ButtonFA.PerformClick)
        Check(Ink(Render(G), TopLeft) > SMALL * 2, "font size not applied on sheet 3")
    End Sub

    Sub FrameLines()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ' 枠の左辺 x = 80 の縦の帯（本文はない）
        Dim EDGE As New Rectangle(78, 300, 5, 500)
        ' Step 7 tests sheets 0, 7 and 14, the first, a middle and the last sheet of layout 5.
        For N = 0 To 14 Step 7
            ShowSheet(G, N, "Yes")
            ' A frame line running the 500-pixel height of the band darkens well over 400 of its
            ' 2500 pixels.
            Check(Ink(Render(G), EDGE) > 400, "sheet " & N & " has no frame")
            ShowSheet(G, N, "No")
            Check(Ink(Render(G), EDGE) = 0, "sheet " & N & " still has a frame")
        Next
    End Sub

    Sub PageSetup()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ShowSheet(G, 1)
        ' The private PPrintSetting field is changed directly; Margins takes left, right, top and
        ' bottom in hundredths of an inch.
        Dim SETTING As PageSettings = GetType(GOPRI).GetField("PPrintSetting", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(G)
        SETTING.Margins = New Margins(200, 100, 100, 100)
        ' ページ設定のボタンは隠れているので、ここでだけ見せて押す
        G.Button5.Visible = True
        AnswerDialog("OK", AddressOf G.Button5.PerformClick)
        Dim B As Bitmap = Render(G)
        ' The frame sits 20 inside the margin, so a left margin of 100 puts it at x 80 and 200
        ' puts it at x 180; the checks look at bands 178-182 and 78-82.
        Check(Ink(B, New Rectangle(178, 300, 5, 500)) > 400 AndAlso Ink(B, New Rectangle(78, 300, 5, 500)) = 0, "frame did not move to the new margin")
    End Sub

End Module
