''' <summary>
''' Holds the program's state as public module fields (data arrays, print strings, counters and
''' drawing coordinates) plus the Main entry point. Main takes the data file from the command line,
''' shows Form2 modally, then runs GOPRI. GOPRI's drawing routines read and write these same fields,
''' so values such as I, J and LINEX/LINEY carry from one routine to the next.
''' </summary>
Module Module1

    'データファイル（ランダムアクセス、1レコード1項目）
    Public TITLE As String
    Public ComName As String
    Public D(229) As Double
    Public C(230) As Double
    Public R(1000) As Double
    Public X(99) As Double
    Public Y(99) As Double
    Public LINEX(99) As Single
    Public LINEY(99) As Single
    Public A As Double
    Public KYODO As Double

    '印刷文字列
    Public PR(1000) As String
    Public PTEXT(200) As String
    Public TAB(47) As String
    Public BSE1, BSE2, BSE3, BSE4, BSE5, BSE6, BSE7, BSE8, BSE9, BSE10, BSE11, BSE12, BSE13 As String
    Public PPP, DAT1, DAT2, TBNO, WOODNAME, HDAT1, HDAT2 As String
    Public GRAPPATH, GRAPPATH1, GRAPPATH2, GRAPPATH3 As String
    Public FFORM2, FILE, savefile As String
    Public Msg As MsgBoxResult

    'カウンタ・フラグ
    Public I, J, J1, J2, J3, J4, J5, J6, J7, J8, J9 As Integer
    Public PNO As Integer
    Public PageCount(20) As Integer
    Public WAKUSEN, NEW2, NEWF, filenum, WOODNO As Integer

    '配置・図形
    Public LINE1, LINE2, LINE3, LINE4, LINE5, LINE6, LINE7, LINE8, LINE9 As Single
    Public X1, X4, X5, X6, Y1, Y2, Y5 As Single
    Public SIZE1 As SizeF
    Public A1, A2, A3, A4 As Double
    '見出しの左端（他のシートの見出しと同じ x = 116）
    Public PRINTSTART As Single = 116
    Public VIEWX(6) As Single
    Public PLANX1, PLANY1, PLANSIZEX, PLANSIZEY, SSCALE, XMAX, YMAX As Double
    Public L1, L2, L3, H1, FAI, BETA, DELTA, Q, QT1 As Double
    Public COS1, COS2, COS3, SIN1, SIN2 As Double

    ''' <summary>
    ''' コマンドラインの第1引数のデータファイルを基本データ画面で開き、続いて印刷画面で開く。
    ''' </summary>
    Public Sub Main()
        ' Index 0 is the program path, so this is the first argument; with no argument the index
        ' is out of range and Main throws.
        savefile = Environment.GetCommandLineArgs()(1)
        'ファイルのデータを読込んで表示する
        FILE = "OLD"
        FFORM2 = "OLD"
        Dim F2 As New Form2
        ' ShowDialog blocks until Form2 closes, and only then does GOPRI start as the main form.
        F2.ShowDialog()
        Application.Run(New GOPRI)
    End Sub

End Module
