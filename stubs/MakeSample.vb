' 見本データの作成（設計計算プログラムの出力の代わり）。
' 設計計算プログラムはこのコードに含まれないので、木枠擁壁体工（D(0) = 3）の擁壁 1 基について、
' 基本データ画面と同じ記録 1-35 と、入力値・計算結果（記録 36-1003）を VB の FilePut で書く。
'   sample.dat            従来単位（tf）、上載土砂なし（X(4) = X(2)、目次は PageCount(4) = 5）
'   surcharge-si.dat      ＳＩ単位（kN）、上載土砂あり（X(4) < X(2)、目次は PageCount(4) = 6）
' 実行：LANG=ja_JP.UTF-8 mono MakeSample.exe 出力フォルダ（TITLE は Shift-JIS で書かれる）
Module MakeSample

    Dim D(229) As Double
    Dim C(230) As Double
    Dim X(99) As Double
    Dim Y(99) As Double

    Sub Main(ByVal args() As String)
        Make(IO.Path.Combine(args(0), "sample.dat"), 1, False)
        Make(IO.Path.Combine(args(0), "surcharge-si.dat"), 2, True)
    End Sub

    Function Rad(ByVal DEG As Double) As Double
        Return DEG * Math.PI / 180
    End Function

    Sub Make(ByVal FILE As String, ByVal UNIT As Integer, ByVal SURCHARGE As Boolean)
        Array.Clear(D, 0, D.Length) : Array.Clear(C, 0, C.Length)
        Array.Clear(X, 0, X.Length) : Array.Clear(Y, 0, Y.Length)
        ' G: 力の単位（従来単位 1 tf、ＳＩ単位は 1 tf ≒ 10 kN の丸めた値）
        Dim G As Double = If(UNIT = 1, 1, 10)

        '基本データ（Form2 の OK と同じ）
        D(0) = 3 : D(1) = UNIT : D(2) = 1 : D(3) = 1
        Dim TF() As Double = {75, 95, 60, 8, 2, 70, 55, 90, 7, 3, 65, 50, 85, 7, 4, 60, 45, 75, 6, 5, 90, 80, 130, 14, 6, 70, 60, 100, 10}
        Dim SI() As Double = {8.14, 6.49, 10.34, 0.88, 2, 7.59, 5.94, 9.79, 0.77, 3, 7.04, 5.39, 9.24, 0.77, 4, 6.49, 4.95, 8.14, 0.66, 5, 9.9, 8.8, 14.08, 1.54, 6, 7.7, 6.6, 10.78, 1.1}
        For I = 0 To 28
            D(4 + I) = If(UNIT = 1, TF(I), SI(I))
        Next
        D(47) = 1                        'KYODO: 長期

        '入力値（D(180)-D(207)）
        Dim H As Double = 3.0, B As Double = 2.0, T As Double = 2.0, BATTER As Double = 0.6
        Dim FAI As Double = 30, DELTA As Double = 20, BETA As Double = If(SURCHARGE, 20, 0)
        Dim GAMMA As Double = 1.8 * G, GAMMA1 As Double = 1.9 * G, Q As Double = 1.0 * G
        Dim KS As Double = 0.5, LAMBDA As Double = 1.0, F As Double = 0.6, QA As Double = 20 * G
        D(180) = 4                       '杭木：すぎ
        D(181) = 6.5                     '杭長
        D(182) = 0.45                    '末口
        D(183) = H : D(184) = B : D(185) = T : D(186) = LAMBDA
        D(187) = GAMMA : D(188) = FAI : D(189) = 0 : D(190) = BETA : D(191) = DELTA
        D(192) = GAMMA1 : D(193) = 35 : D(194) = QA : D(195) = 0 : D(196) = Q
        D(197) = F : D(198) = KS
        D(199) = If(UNIT = 1, 70000, 7000)   'E (kg/cm2 または N/mm2)
        D(200) = If(UNIT = 1, 3, 30000)      'K (kg/cm3 または kN/m3)
        D(201) = 1 : D(202) = 0

        '形状の座標（B を原点、前面・背面はともに 1：0.2 の勾配）
        X(0) = 0 : Y(0) = 0                      'B
        X(1) = BATTER : Y(1) = H                 'A
        X(2) = BATTER + T : Y(2) = H             'D
        X(3) = B : Y(3) = 0                      'C
        If SURCHARGE Then
            X(4) = X(2) - 0.8 : Y(4) = H         'E（天端上）
            X(5) = X(2) : Y(5) = H + (X(5) - X(4)) * Math.Tan(Rad(BETA))   'F（D の真上の盛土面）
        Else
            X(4) = X(2) : Y(4) = H : X(5) = X(2) : Y(5) = H
        End If
        X(7) = 4.5 : Y(7) = Y(4) + (X(7) - X(4)) * Math.Tan(Rad(BETA))
        X(18) = X(7) : Y(18) = Y(7)
        X(8) = -0.75 : X(9) = -1.5                      '前面の地盤
        X(13) = -0.4 : X(14) = X(13) + BATTER : Y(14) = H   'h 寸法線
        X(15) = X(5) + 1.5 : Y(15) = Y(5) : X(16) = X(15)   'H 寸法線
        X(17) = X(5)                                     '仮想背面の下端
        Y(19) = -0.4 : X(20) = B : Y(20) = -0.4          'B 寸法線
        X(21) = X(1) : Y(21) = Math.Max(Y(5), H) + 0.4 : X(22) = X(2) : Y(22) = Y(21)   'T 寸法線
        '杭の図（地表面の杭位置を原点）
        Dim L As Double = D(181) - H
        X(23) = 0 : Y(23) = H : Y(26) = -L
        X(27) = -0.6 : Y(27) = -L : X(28) = -0.6 : Y(28) = H
        Y(29) = H : Y(30) = H : Y(31) = H
        X(32) = 0.6 : X(33) = 0.6 : Y(33) = H / 3 : Y(34) = H / 3
        X(36) = 1.2 : X(37) = -1.2 : X(38) = -1.2 : X(39) = -0.6

        '土圧（クーロン式）
        Dim H1 As Double = Y(5) - Y(3)
        Dim ALPHA As Double = -Math.Atan(BATTER / H) * 180 / Math.PI
        Dim R As Double = Math.Sin(Rad(FAI + DELTA)) * Math.Sin(Rad(Math.Max(FAI - BETA, 0))) / (Math.Cos(Rad(ALPHA + DELTA)) * Math.Cos(Rad(ALPHA - BETA)))
        Dim KA As Double = Math.Cos(Rad(FAI - ALPHA)) ^ 2 / (Math.Cos(Rad(ALPHA)) ^ 2 * Math.Cos(Rad(ALPHA + DELTA)) * (1 + Math.Sqrt(R)) ^ 2)
        C(0) = ALPHA : C(1) = KA
        C(5) = GAMMA * KA * H1 ^ 2 / 2 : C(6) = Q * KA * H1 : C(7) = 0
        For I = 5 To 7
            C(I + 3) = C(I) * Math.Cos(Rad(DELTA + ALPHA))
            C(I + 6) = C(I) * Math.Sin(Rad(DELTA + ALPHA))
        Next
        '作用位置（背面 C-D 上、Pγ は H/3、Pq と Pc は H/2）
        Y(10) = H1 / 3 : Y(11) = H1 / 2 : Y(12) = H1 / 2
        For I = 10 To 12
            X(I) = X(3) + (X(2) - X(3)) * Y(I) / H
        Next

        '壁体 ABCD と上載土砂 DEF の面積・図心
        Area(New Integer() {0, 3, 2, 1}, C(14), C(16), C(17))
        C(15) = C(14) * GAMMA1
        If SURCHARGE Then
            Area(New Integer() {2, 5, 4}, C(18), C(20), C(21))
        End If
        C(19) = C(18) * GAMMA
        C(22) = (X(5) - X(4)) * Q : C(23) = (X(4) + X(5)) / 2 : C(24) = (Y(4) + Y(5)) / 2

        '荷重の集計（B 点）
        C(30) = C(8) * Y(10) : C(31) = C(9) * Y(11) : C(32) = C(10) * Y(12)
        C(33) = C(11) * X(10) : C(34) = C(12) * X(11) : C(35) = C(13) * X(12)
        C(36) = C(15) * C(16) : C(37) = C(19) * C(20) : C(38) = C(22) * C(23)
        C(44) = C(11) + C(12) + C(13) + C(15) + C(19) + C(22)
        C(45) = C(8) + C(9) + C(10)
        C(41) = C(30) + C(31) + C(32)
        C(42) = C(33) + C(34) + C(35) + C(36) + C(37) + C(38)
        C(43) = C(42) - C(41)

        '安定計算
        C(46) = C(42) / C(41)
        C(49) = B
        C(50) = B / 2 - C(43) / C(44)
        C(51) = If(Math.Abs(C(50)) <= B / 6, 1, 2)
        C(52) = C(44) / B * (1 + 6 * Math.Abs(C(50)) / B)
        C(53) = C(44) / B * (1 - 6 * Math.Abs(C(50)) / B)
        C(54) = B - 2 * Math.Abs(C(50))
        C(55) = D(202) * C(54) + C(44) * F
        C(47) = C(55) / C(45)

        'くい（杭頭固定の地上突出杭、林－Chang の式）
        C(25) = L
        C(112) = If(UNIT = 1, 100, 1000)                   'm → cm または mm
        C(80) = D(182) / 1.5
        Dim DD As Double = C(80) * C(112)
        C(100) = Math.PI * DD ^ 2 / 4 : C(101) = Math.PI * DD ^ 4 / 64 : C(102) = Math.PI * DD ^ 3 / 32
        C(103) = Math.PI * C(80) ^ 2 / 4 : C(104) = Math.PI * C(80) ^ 4 / 64 : C(105) = Math.PI * C(80) ^ 3 / 32
        Dim E As Double = D(199) * If(UNIT = 1, 10, 1000)       '力/m2
        Dim K As Double = D(200) * If(UNIT = 1, 1000, 1)         '力/m3
        Dim EI As Double = E * C(104)
        C(60) = GAMMA1 * H ^ 2 * KS * LAMBDA / 2
        C(78) = C(60) : C(90) = H / 3
        C(61) = (K * C(80) / (4 * EI)) ^ 0.25
        C(71) = C(61) * L
        C(70) = If(C(71) >= 3, 1, 2)
        Dim BH As Double = C(61) * C(90)
        C(62) = C(78) * ((1 + BH) ^ 3 + 2) / (12 * EI * C(61) ^ 3)
        C(63) = C(78) * (1 + BH) / (4 * EI * C(61) ^ 3)
        C(65) = Math.Atan(1 / BH) / C(61)
        C(66) = -C(78) / (2 * C(61)) * Math.Sqrt(1 + BH ^ 2) * Math.Exp(-C(61) * C(65))
        C(67) = Math.Abs(C(66)) * 10 ^ If(UNIT = 1, 5, 6) / C(102)
        C(68) = D(4 + 5 * (D(180) - 1) + 2)                  '曲げ強度（長期）

        Write(FILE, If(UNIT = 1, "見本擁壁（従来単位）", "見本擁壁（ＳＩ単位・上載土砂）"))
    End Sub

    ' 多角形（点番号の順）の面積と図心
    Sub Area(ByVal P() As Integer, ByRef A As Double, ByRef GX As Double, ByRef GY As Double)
        Dim SX As Double = 0, SY As Double = 0
        A = 0
        For I = 0 To P.Length - 1
            Dim I1 As Integer = P(I), I2 As Integer = P((I + 1) Mod P.Length)
            Dim CR As Double = X(I1) * Y(I2) - X(I2) * Y(I1)
            A += CR / 2 : SX += (X(I1) + X(I2)) * CR : SY += (Y(I1) + Y(I2)) * CR
        Next
        GX = SX / (6 * A) : GY = SY / (6 * A)
    End Sub

    Sub Write(ByVal FILE As String, ByVal TITLE As String)
        IO.File.Delete(FILE)
        FileOpen(1, FILE, OpenMode.Random)
        FilePut(1, TITLE, 1)
        FilePut(1, "USER", 2)
        For J = 3 To 1003
            FilePut(1, 0.0, J)
        Next
        For I = 0 To 229
            FilePut(1, D(I), I + 3)
        Next
        For I = 0 To 230
            FilePut(1, C(I), I + 300)
        Next
        For I = 0 To 99
            FilePut(1, X(I), 600 + 2 * I)
            FilePut(1, Y(I), 601 + 2 * I)
        Next
        FileClose(1)
    End Sub

End Module
