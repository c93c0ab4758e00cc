''' <summary>
''' Keeps the basic data of a random-access file (title, a name and the numeric array D) in step
''' with a small input form. Load reads every record from savefile into the shared variables TITLE,
''' ComName and D, then shows the title and unit choices only when FFORM2 is "OLD". Button201_Click
''' rebuilds D from the radio buttons plus fixed default tables, copies part of it into R, writes
''' everything back with the same record layout and sets flags for later screens. Button202_Click
''' clears the inputs and sets NEW2 so that the next Load skips the file.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'NEW2=999 ... データの再入力時（ファイルから読み込まない）
        If NEW2 = 999 Then Exit Sub

        'データの読み込み
        filenum = FreeFile()
        ' Record layout: record 1 holds TITLE, record 2 holds ComName, and records 3 to 35 hold
        ' D(0) to D(32), hence J = I + 3.
        FileOpen(filenum, savefile, OpenMode.Random)

        FileGet(filenum, TITLE, 1)
        FileGet(filenum, ComName, 2)
        I = 0
        J = 3
        For I = 0 To 31 + 1
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I
        FileClose(filenum)

        ' With NEWF at 999999 the data is loaded but the controls are left as designed.
        If NEWF = 999999 Then Exit Sub

        'FFORM2 = "OLD" ……基本データ画面の表示時に、ファイルよりデータを読込んでいる時
        If FFORM2 = "OLD" Then   '旧
        Else
            '基本データの再入力時(データにはひとまず空文字列を表示する）
            TextBox201.Text = ""
            Radio204.Checked = False
            Radio205.Checked = False
            Radio206.Checked = False
            Radio207.Checked = False
            Exit Sub
        End If

        'それ以外……すでに基本データ入力が終わっているとき(ファイルよりデータを読込んで表示）

        TextBox201.Text = TITLE
        ' D(1) = 1 selects conventional units and any other value selects SI; D(2) chooses between
        ' Radio206 and Radio207 the same way.
        If D(1) = 1 Then   '従来単位
            Radio204.Checked = True
        Else
            Radio205.Checked = True  'SI単位
        End If

        If D(2) = 1 Then
            Radio206.Checked = True
        Else
            Radio207.Checked = True
        End If

    End Sub
    Private Sub Button201_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button201.Click

        'データの入力
        For I = 0 To 2
            ' Presetting to 1 means that if neither radio in a pair is checked, D(1) or D(2) stays
            ' 1; D(0) is then overwritten with 3.
            D(I) = 1
        Next I

        TITLE = TextBox201.Text
        ComName = "USER"
        D(0) = 3
        If Radio204.Checked = True Then
            D(1) = 1    '従来単位
        ElseIf Radio205.Checked = True Then
            D(1) = 2    'SI単位
        End If
        If Radio206.Checked = True Then
            D(2) = 1
        ElseIf Radio207.Checked = True Then
            D(2) = 2    '入力値
        End If

        ' D(3) to D(32) form six blocks of five, each a block number 1 to 6 followed by four
        ' defaults, e.g. D(8) = 2 then D(9) to D(12).
        If D(1) = 1 Then
            D(3) = 1    '基準強度(1=標準値)
            D(4) = 75 : D(5) = 95 : D(6) = 60 : D(7) = 8
            D(8) = 2
            D(9) = 70 : D(10) = 55 : D(11) = 90 : D(12) = 7
            D(13) = 3
            D(14) = 65 : D(15) = 50 : D(16) = 85 : D(17) = 7
            D(18) = 4
            D(19) = 60 : D(20) = 45 : D(21) = 75 : D(22) = 6
            D(23) = 5
            D(24) = 90 : D(25) = 80 : D(26) = 130 : D(27) = 14
            D(28) = 6
            D(29) = 70 : D(30) = 60 : D(31) = 100 : D(32) = 10
            For I = 3 To 32
                R(I) = D(I)
            Next I
        Else   'SI単位の場合
            D(3) = 1     '(1=基準強度の標準値)
            D(4) = 8.14 : D(5) = 6.490000000000001 : D(6) = 10.340000000000002 : D(7) = 0.88
            D(8) = 2
            D(9) = 7.59 : D(10) = 5.94 : D(11) = 9.790000000000001 : D(12) = 0.7700000000000001
            D(13) = 3
            D(14) = 7.04 : D(15) = 5.390000000000001 : D(16) = 9.24 : D(17) = 0.7700000000000001
            D(18) = 4
            D(19) = 6.490000000000001 : D(20) = 4.95 : D(21) = 8.14 : D(22) = 0.66
            D(23) = 5
            D(24) = 9.9 : D(25) = 8.8 : D(26) = 14.08 : D(27) = 1.5400000000000003
            D(28) = 6
            D(29) = 7.7 : D(30) = 6.6000000000000005 : D(31) = 10.780000000000001 : D(32) = 1.1
            For I = 3 To 32
                R(I) = D(I)
            Next I
        End If

        '初期設定データの保存
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        ' Written in the same record order that Form2_Load reads back.
        FilePut(filenum, TITLE, 1)
        FilePut(filenum, ComName, 2)
        For I = 0 To 31 + 1
            J = I + 3
            FilePut(filenum, D(I), J)

        Next I
        FileClose(filenum)
        FILE = "OLD"

        NEW2 = 9999

        ' FFORM2 "OLD" makes the next Load display the stored title and unit choices.
        FFORM2 = "OLD"
        Me.Close()

    End Sub

    Private Sub Button202_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button202.Click
        ' No closes the form unchanged; Yes reverts the last text edit, clears both radio pairs
        ' and sets NEW2 = 999 so the next Load skips reading the file.
        Msg = MsgBox("データ再入力", MsgBoxStyle.YesNo, "データ入力")
        If Msg = MsgBoxResult.No Then
            Me.Close()
            Exit Sub
        End If
        If Me.TextBox201.CanUndo = True Then TextBox201.Undo()
        Radio204.Checked = False
        Radio205.Checked = False
        Radio206.Checked = False
        Radio207.Checked = False
        NEW2 = 999
        FFORM2 = ""

    End Sub

    Private Sub GroupBox201_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox202_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox202.Enter

    End Sub

    Private Sub GroupBox203_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox203.Enter

    End Sub
End Class
