' 起動と基本データ画面（Form2）
Module Form2Tests

    Function All() As Dictionary(Of String, Action)
        Return New Dictionary(Of String, Action) From {
            {"start: Form2 then GOPRI on the file from the command line", AddressOf StartOpensBothForms},
            {"Form2 OK writes records 1-35 in SI units and reopening shows them", AddressOf OkWritesAndReopens},
            {"Form2 OK with the conventional units writes the tf grade table", AddressOf OkWritesTfTable},
            {"Form2 cancel Yes clears the inputs, No closes without saving", AddressOf CancelYesAndNo}
        }
    End Function

    Sub StartOpensBothForms()
        Dim PATH As String = UseSample("sample.dat")
        ' 利用者と同じく、コマンドラインにデータファイルを与えてプログラムを起動し、xdotool で操作する
        Dim P As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(GOPRI).Assembly.Location & """ """ & PATH & """") With {.UseShellExecute = False})
        Try
            ' FindWindow polls for about 30 seconds, so this call also waits for the started
            ' program to show its basic-data dialog.
            Dim W As String = FindWindow("基本データ")
            ' windowfocus --sync waits until focus has really moved, so the text typed next goes
            ' into the dialog's focused box.
            Xdo("windowfocus --sync " & W)
            Xdo("type --window " & W & " ""NEW TITLE""")
            Xdo("mousemove --window " & FindWindow("OK") & " 10 10 click 1")
            ' The window id is discarded: finding 印刷 only waits until OK has finished saving and
            ' the print screen is up, so the record read next is the saved one.
            FindWindow("印刷")
            Check(ReadString(PATH, 1) = "NEW TITLE", "OK did not save the new title")
            Xdo("mousemove --window " & FindWindow("閉じる") & " 10 10 click 1")
            ' WaitForExit returns False after 20 seconds rather than throwing, and Check turns
            ' that into a failure.
            Check(P.WaitForExit(20000), "閉じる did not end the program")
            Check(P.ExitCode = 0, "exit code " & P.ExitCode)
        Finally
            ' A program left running after a failed step is killed, so its windows cannot be found
            ' by later tests.
            If Not P.HasExited Then P.Kill()
        End Try
    End Sub

    Function Xdo(ByVal ARGS As String) As String()
        ' timeout 30 ends a hung xdotool call after 30 seconds; the output comes back split into
        ' non-empty lines, for search one window id per line.
        Dim P As Process = Process.Start(New ProcessStartInfo("timeout", "30 xdotool " & ARGS) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' All output is read before WaitForExit, so the child cannot block on a full pipe while
        ' this process waits for it.
        Dim OUT As String = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Return OUT.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>名前が NAME の窓（フォームやボタン）を探す（xdotool の名前検索は日本語に合わないので一つずつ名前を見る）。</summary>
    Function FindWindow(ByVal NAME As String) As String
        ' 60 rounds with a 500 ms pause give about 30 seconds, plus the time the xdotool calls
        ' themselves take.
        For TRY1 = 1 To 60
            ' The pattern "." matches any visible window whose name has at least one character;
            ' the exact comparison with NAME is then done here.
            For Each W In Xdo("search --onlyvisible --name .")
                If Xdo("getwindowname " & W).FirstOrDefault() = NAME Then Return W
            Next
            Threading.Thread.Sleep(500)
        Next
        Throw New Exception("no window " & NAME)
    End Function

    Sub OkWritesAndReopens()
        Dim PATH As String = UseSample("sample.dat")
        ' Form2 works on the copy that UseSample made savefile, which is why the checks below read
        ' PATH.
        Dim F As New Form2
        F.Show()
        F.TextBox201.Text = "擁壁テスト"
        F.Radio205.Checked = True
        ' PerformClick runs the OK handler synchronously, so the file can be read as soon as it
        ' returns.
        F.Button201.PerformClick()
        Check(F.IsDisposed, "OK did not close the dialog")
        Check(ReadString(PATH, 1) = "擁壁テスト", "title read back as " & ReadString(PATH, 1))
        Check(ReadString(PATH, 2) = "USER", "ComName")
        ' D(i) is record i + 3, so D(0) to D(2) are records 3 to 5, and D(21) and D(32) in the
        ' next check are records 24 and 35.
        Check(ReadDouble(PATH, 3) = 3 AndAlso ReadDouble(PATH, 4) = 2 AndAlso ReadDouble(PATH, 5) = 1, "D(0) to D(2)")
        ' SI の等級表：D(21) = 曲げ 8.14 N/mm2、D(32) = 等級 6 のせん断 1.1
        Check(ReadDouble(PATH, 24) = 8.14 AndAlso ReadDouble(PATH, 35) = 1.1, "SI grade table")
        ' 記録 36 以降（計算の入力）はそのまま
        Check(ReadDouble(PATH, 186) = 3, "record 186 changed")

        ' A second, fresh Form2 proves that the saved title and the Radio205 and Radio206 choices
        ' are loaded back from the file.
        Dim F2 As New Form2
        F2.Show()
        Check(F2.TextBox201.Text = "擁壁テスト" AndAlso F2.Radio205.Checked AndAlso F2.Radio206.Checked, "reopened dialog")
    End Sub

    Sub OkWritesTfTable()
        Dim PATH As String = UseSample("surcharge-si.dat")
        Dim F As New Form2
        F.Show()
        Check(F.Radio205.Checked, "SI sample shows SI")
        ' Switching the SI sample to Radio204 must rewrite D(1) as 1 and the grade table in tf
        ' values, for example 75 at record 24 and 10 at record 35.
        F.Radio204.Checked = True
        F.Button201.PerformClick()
        Check(ReadDouble(PATH, 4) = 1, "D(1)")
        Check(ReadDouble(PATH, 24) = 75 AndAlso ReadDouble(PATH, 35) = 10, "tf grade table")
    End Sub

    Sub CancelYesAndNo()
        Dim PATH As String = UseSample("sample.dat")
        Dim F As New Form2
        F.Show()
        F.TextBox201.Text = "変更"
        ' AnswerDialog presses Yes on the message box opened by cancel and returns its text.
        Dim TEXT As String = AnswerDialog("Yes", AddressOf F.Button202.PerformClick)
        Check(TEXT = "データ再入力", "message " & TEXT)
        Check(Not F.IsDisposed AndAlso Not F.Radio204.Checked AndAlso Not F.Radio205.Checked AndAlso Not F.Radio206.Checked, "Yes did not clear the inputs")
        ' UseSample set NEW2 to 0 and FFORM2 to "OLD", so 999 and an empty string can only come
        ' from the Yes path.
        Check(NEW2 = 999 AndAlso FFORM2 = "", "Yes flags")

        AnswerDialog("No", AddressOf F.Button202.PerformClick)
        Check(F.IsDisposed, "No did not close")
        ' The changed title was never saved, so the file must still hold the sample's original
        ' title.
        Check(ReadString(PATH, 1) = "見本擁壁（従来単位）", "No saved")
    End Sub

End Module
