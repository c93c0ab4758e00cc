' 倍率・閉じる・印刷（プリンターは CUPS の cups-pdf、印刷したシートは ~/PDF に PDF で出る）
Module PrintTests

    Function All() As Dictionary(Of String, Action)
        Return New Dictionary(Of String, Action) From {
            {"倍率 sets the preview zoom, 自動 sets AutoZoom", AddressOf Zoom},
            {"閉じる closes the form", AddressOf CloseButton},
            {"印刷 prints sheets 0-14 in order to the printer", Sub() PrintSet("sample.dat", 15)},
            {"印刷 prints sheets 0-16 in order with surcharge soil", Sub() PrintSet("surcharge-si.dat", 17)},
            {"プレビューページの印刷 prints the sheet the spinner names", AddressOf PrintOneSheet},
            {"no printer: ErrorNo=999 and nothing more is sent", AddressOf NoPrinter}
        }
    End Function

    Sub Zoom()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        G.ComboBox6.SelectedItem = "200%"
        ' The combo box text maps to a factor, so 200% gives Zoom 2 and turns AutoZoom off.
        Check(G.PrintPreviewControl1.Zoom = 2 AndAlso Not G.PrintPreviewControl1.AutoZoom, "200%")
        G.ComboBox6.SelectedItem = " 10%"
        ' A tolerance is used because 0.1 has no exact binary double.
        Check(Math.Abs(G.PrintPreviewControl1.Zoom - 0.1) < 0.000001, "10%")
        G.ComboBox6.SelectedItem = "自動"
        Check(G.PrintPreviewControl1.AutoZoom, "自動")
    End Sub

    Sub CloseButton()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        G.Button2.PerformClick()
        Check(G.IsDisposed, "閉じる")
    End Sub

    ReadOnly PdfDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Function Pdfs() As String()
        ' A missing folder yields an empty list, so a snapshot taken before the first print still
        ' works with Except.
        If Not Directory.Exists(PdfDir) Then Return {}
        Return Directory.GetFiles(PdfDir, "*.pdf")
    End Function

    ''' <summary>ACTION の後に cups-pdf が書いた PDF の頁を、ジョブ番号の順に縮小画像で返す。</summary>
    Function PrintedPages(ByVal COUNT As Integer, ByVal ACTION As Action) As Bitmap()
        ' Only files that are new since this snapshot count as printed by ACTION.
        Dim BEFORE = Pdfs()
        ACTION()
        ' 240 rounds of 500 ms wait up to about two minutes; with COUNT 0 the loop exits at once.
        For I = 1 To 240
            If Pdfs().Except(BEFORE).Count() >= COUNT Then Exit For
            Threading.Thread.Sleep(500)
        Next
        ' The extra two seconds give files time to finish writing and let a page beyond COUNT show
        ' up and fail the count checks.
        Threading.Thread.Sleep(2000)
        ' Files are sorted by the number after job_ as an integer, so job_10 comes after job_9.
        Return Pdfs().Except(BEFORE).OrderBy(Function(F) CInt(Text.RegularExpressions.Regex.Match(F, "job_(\d+)").Groups(1).Value)).Select(AddressOf PdfPage).ToArray()
    End Function

    Function PdfPage(ByVal PDF As String) As Bitmap
        Dim PNG As String = IO.Path.GetTempFileName()
        ' -singlefile makes pdftoppm write only the first page, to PNG & ".png"; -r 100 matches
        ' the preview's 100 pixels per inch.
        Process.Start("pdftoppm", "-r 100 -png -singlefile """ & PDF & """ """ & PNG & """").WaitForExit()
        Using B As New Bitmap(PNG & ".png")
            ' Thumb makes a new bitmap, so the result outlives the Using that disposes the file's
            ' image.
            Return Thumb(B)
        End Using
    End Function

    Function Thumb(ByVal B As Bitmap) As Bitmap
        ' 83 by 117 is one tenth of the 827 by 1169 page, and printed pages and previews are
        ' scaled to the same size.
        Return New Bitmap(B, 83, 117)
    End Function

    ''' <summary>
    ''' The sum runs over all 9711 pixels of a thumbnail, so it lies between 0 and 9711.
    ''' </summary>
    Function Distance(ByVal A As Bitmap, ByVal B As Bitmap) As Double
        Dim SUM As Double = 0
        For PX = 0 To 82
            For PY = 0 To 116
                SUM += Math.Abs(A.GetPixel(PX, PY).GetBrightness() - B.GetPixel(PX, PY).GetBrightness())
            Next
        Next
        Return SUM
    End Function

    ''' <summary>印刷された各頁に一番近いプレビューのシート番号。</summary>
    Function Matches(ByVal G As GOPRI, ByVal COUNT As Integer, ByVal PAGES() As Bitmap) As String
        Dim PREVIEWS As New List(Of Bitmap)
        For N = 0 To COUNT - 1
            ShowSheet(G, N)
            PREVIEWS.Add(Thumb(Render(G)))
        Next
        ' Each printed page gets the sheet number with the smallest distance, and the numbers are
        ' joined in job order, for example "0,1,2".
        Return String.Join(",", PAGES.Select(Function(P) Enumerable.Range(0, COUNT).OrderBy(Function(N) Distance(P, PREVIEWS(N))).First()))
    End Function

    Sub PrintSet(ByVal FILE As String, ByVal COUNT As Integer)
        UseSample(FILE)
        Dim G As GOPRI = OpenGopri()
        Dim PAGES = PrintedPages(COUNT, AddressOf G.Button1.PerformClick)
        Dim SHEETS As String = Matches(G, COUNT, PAGES)
        ' The expected text, "0,1,...,14" for 15 sheets, catches a missing, extra or out-of-order
        ' page.
        Check(SHEETS = String.Join(",", Enumerable.Range(0, COUNT)), "printed " & SHEETS)
    End Sub

    Sub PrintOneSheet()
        UseSample("surcharge-si.dat")
        Dim G As GOPRI = OpenGopri()
        G.NumericUpDown1.Value = 8
        Dim PAGES = PrintedPages(1, AddressOf G.Button4.PerformClick)
        ' The page is compared with all 17 sheets, so a wrong sheet shows up as its own number in
        ' the message.
        Dim SHEETS As String = Matches(G, 17, PAGES)
        Check(SHEETS = "8", "printed " & SHEETS)
    End Sub

    Sub NoPrinter()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        ' 印刷画面を開いた後でプリンター（cupsd）が止まる
        Process.Start("pkill", "-x cupsd").WaitForExit()
        Try
            Threading.Thread.Sleep(1000)
            Dim TEXT As String = Nothing
            ' With COUNT 0 no polling happens, but the two-second wait still catches any page sent
            ' by mistake.
            Dim PAGES = PrintedPages(0, Sub() TEXT = AnswerDialog("OK", AddressOf G.Button1.PerformClick))
            Check(TEXT IsNot Nothing AndAlso TEXT.StartsWith("ErrorNo=999"), "message " & TEXT)
            Check(PAGES.Length = 0, "sent " & PAGES.Length & " sheets")
        Finally
            ' The Finally restarts cupsd and polls lpstat -r up to 30 times, 500 ms apart, until
            ' the scheduler reports running, so the rest of the test and later tests have a
            ' printer.
            Process.Start("cupsd").WaitForExit()
            For I = 1 To 30
                Dim P As Process = Process.Start(New ProcessStartInfo("lpstat", "-r") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                If P.StandardOutput.ReadToEnd().Contains("scheduler is running") Then Exit For
                Threading.Thread.Sleep(500)
            Next
        End Try
        ' 一枚目を送った後でプリンターがなくなる
        Process.Start("lpadmin", "-p GONE -v cups-pdf:/ -E").WaitForExit()
        ' Sheet 0 uses PrintDocument26 and sheet 1 uses PrintDocument1, so only sheet 1 is sent to
        ' the deleted printer GONE.
        Doc(G, 1).PrinterSettings.PrinterName = "GONE"
        Process.Start("lpadmin", "-x GONE").WaitForExit()
        Dim LATER As String = Nothing
        Dim SENT = PrintedPages(1, Sub() LATER = AnswerDialog("OK", AddressOf G.Button1.PerformClick))
        Check(LATER IsNot Nothing AndAlso LATER.StartsWith("ErrorNo=999"), "message after sheet 0: " & LATER)
        Check(SENT.Length = 1, "sent " & SENT.Length & " sheets before the printer went")
    End Sub

End Module
