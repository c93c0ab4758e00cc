' テストの実行と共通の手順。各テストは Form2Tests, GopriTests, PrintTests の All に名前と処理で登録し、最後に「N passed, N failed」を出す。
Module Runner

    ''' <summary>
    ''' The counters cover every test that ran and decide both the summary line and the exit code.
    ''' </summary>
    Dim Passed, Failed As Integer
    Dim Current As String

    Sub Main(ByVal ARGS() As String)
        ' GOPRI は作業フォルダの MD*.BMP を読む
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        ' The order is Form2Tests, then GopriTests, then PrintTests; with an argument, only tests
        ' whose name contains it run.
        For Each T In Form2Tests.All.Concat(GopriTests.All).Concat(PrintTests.All).Where(Function(K) ARGS.Length = 0 OrElse K.Key.Contains(ARGS(0)))
            Current = T.Key
            Try
                T.Value.Invoke()
                Passed += 1
                Console.WriteLine("PASS " & T.Key)
            Catch ex As Exception
                Failed += 1
                Console.WriteLine("FAIL " & T.Key & ": " & ex.ToString())
            End Try
            ' ToList copies OpenForms first, because disposing a form removes it from that
            ' collection while it is being walked.
            For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                F.Dispose()
            Next
        Next
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        ' Any failure makes the process exit with 1, so a calling script can see it.
        Environment.Exit(If(Failed = 0, 0, 1))
    End Sub

    Sub Check(ByVal OK As Boolean, ByVal WHAT As String)
        If Not OK Then Throw New Exception(WHAT)
    End Sub

    ''' <summary>stubs の見本データを一時ファイルに写し、savefile をそれにする。</summary>
    Function UseSample(ByVal NAME As String) As String
        Dim PATH As String = IO.Path.GetTempFileName()
        ' GetTempFileName creates an empty file, which the copy overwrites, so each test gets its
        ' own fresh copy of the sample.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, NAME), PATH, True)
        savefile = PATH
        ' The globals that Form2 checks are reset, so a flag left by an earlier test cannot leak
        ' into the next one.
        NEW2 = 0 : NEWF = 0 : FFORM2 = "OLD"
        Return PATH
    End Function

    Function ReadDouble(ByVal PATH As String, ByVal REC As Integer) As Double
        Dim V As Double
        Dim N As Integer = FreeFile()
        ' Random mode with no record length uses 128-byte records, and REC counts from 1.
        FileOpen(N, PATH, OpenMode.Random)
        FileGet(N, V, REC)
        FileClose(N)
        Return V
    End Function

    Function ReadString(ByVal PATH As String, ByVal REC As Integer) As String
        Dim V As String = ""
        Dim N As Integer = FreeFile()
        FileOpen(N, PATH, OpenMode.Random)
        FileGet(N, V, REC)
        FileClose(N)
        Return V
    End Function

    ''' <summary>
    ''' ACTION の間に開いた模式ダイアログ（メッセージボックス、フォント、ページ設定）を、文字が ANSWER の
    ''' ボタン（Yes, No, OK）で閉じる。メッセージボックスならその本文を返す。
    ''' </summary>
    Function AnswerDialog(ByVal ANSWER As String, ByVal ACTION As Action) As String
        Dim TEXT As String = Nothing
        Dim T As New Timer With {.Interval = 50}
        ' The timer ticks every 50 ms on the UI thread while the modal dialog opened by ACTION
        ' pumps messages, and the dialog is taken to be the last open form.
        AddHandler T.Tick, Sub()
                               Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
                               ' The forms under test are skipped, so only a dialog that opened
                               ' over them is answered.
                               If F Is Nothing OrElse TypeOf F Is GOPRI OrElse TypeOf F Is Form2 Then Exit Sub
                               Dim B As Button = Descendants(F).OfType(Of Button).FirstOrDefault(Function(K) K.Text = ANSWER)
                               If B Is Nothing Then Exit Sub
                               ' The timer stops before the click, so one call answers only one
                               ' dialog.
                               T.Stop()
                               ' The msgbox_text field exists only on a message-box form; for the
                               ' font and page-setup dialogs TEXT stays Nothing.
                               Dim BODY As FieldInfo = F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                               If BODY IsNot Nothing Then TEXT = BODY.GetValue(F)
                               B.PerformClick()
                           End Sub
        T.Start()
        Try
            ACTION()
        Finally
            T.Dispose()
        End Try
        ' If ACTION opens no dialog, the result is Nothing.
        Return TEXT
    End Function

    Function Descendants(ByVal C As Control) As IEnumerable(Of Control)
        ' The tree is walked depth-first, so buttons inside panels are found as well.
        Return C.Controls.Cast(Of Control).SelectMany(Function(K) {K}.Concat(Descendants(K)))
    End Function

    ''' <summary>印刷画面をデータファイルで開く。</summary>
    Function OpenGopri() As GOPRI
        Dim G As New GOPRI
        G.Show()
        ' DoEvents runs the messages queued by Show before the test reads the form.
        Application.DoEvents()
        Return G
    End Function

    ''' <summary>プレビュー中のシートを、プログラムの PrintPage でビットマップに描く。</summary>
    Function Render(ByVal G As GOPRI) As Bitmap
        Dim DOC As PrintDocument = G.PrintPreviewControl1.Document
        Dim PC As New PreviewPrintController
        Dim OLD As PrintController = DOC.PrintController
        ' A PreviewPrintController makes Print draw into an image instead of sending it to a
        ' printer; the old controller is restored even if drawing throws.
        DOC.PrintController = PC
        Try
            DOC.Print()
        Finally
            DOC.PrintController = OLD
        End Try
        ' Only the first page is returned, as a copy of its image.
        Return New Bitmap(PC.GetPreviewPageInfo()(0).Image)
    End Function

    ''' <summary>二つの描画の、範囲 R の中で色の違う画素の数。</summary>
    Function Diff(ByVal A As Bitmap, ByVal B As Bitmap, ByVal R As Rectangle) As Integer
        Dim N As Integer = 0
        ' The range is clipped to A's size, and B is read at the same coordinates.
        For PX = R.Left To Math.Min(R.Right, A.Width) - 1
            For PY = R.Top To Math.Min(R.Bottom, A.Height) - 1
                If A.GetPixel(PX, PY) <> B.GetPixel(PX, PY) Then N += 1
            Next
        Next
        Return N
    End Function

    ''' <summary>範囲 R の中の白でない画素の数。</summary>
    Function Ink(ByVal A As Bitmap, ByVal R As Rectangle) As Integer
        Dim N As Integer = 0
        For PX = R.Left To Math.Min(R.Right, A.Width) - 1
            For PY = R.Top To Math.Min(R.Bottom, A.Height) - 1
                ' Any pixel with brightness below 0.5 counts as ink, so dark colours count as well
                ' as black.
                If A.GetPixel(PX, PY).GetBrightness() < 0.5 Then N += 1
            Next
        Next
        Return N
    End Function

End Module
