''' <summary>
''' シートをプレビューと同じくページの大きさのビットマップ（100 dpi）に描いてから、その画像を
''' プリンターに送る印刷コントローラー。Mono の PostScript 印刷（libgdiplus）は DrawString の
''' 位置を 1/100 インチから換算しないため、直接描くと文字と罫線がずれる。
''' </summary>
Friend Class BitmapPrintController
    Inherits StandardPrintController

    Dim PRINTER As Graphics
    Dim SHEET As Bitmap

    ''' <summary>
    ''' フォームのすべての PrintDocument をこのコントローラーで印刷させる。Mono の PrintPreviewControl は
    ''' プレビューした文書に PreviewPrintController を残すので、印刷の直前に呼ぶ。
    ''' </summary>
    Friend Shared Sub UseFor(ByVal FORM As Form)
        For Each F In FORM.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If F.FieldType Is GetType(PrintDocument) Then CType(F.GetValue(FORM), PrintDocument).PrintController = New BitmapPrintController
        Next
    End Sub

    ''' <summary>
    ''' Mono は届かないプリンターにも黙って印刷するので、プリンターが CUPS にないときは Windows と同じく
    ''' InvalidPrinterException を投げ、呼出し側の ErrorNo=999 の表示に渡す。
    ''' </summary>
    Public Overrides Sub OnStartPrint(ByVal document As PrintDocument, ByVal e As PrintEventArgs)
        If Not PrinterSettings.InstalledPrinters.Cast(Of String).Contains(document.PrinterSettings.PrinterName) Then
            Throw New InvalidPrinterException(document.PrinterSettings)
        End If
        MyBase.OnStartPrint(document, e)
    End Sub

    Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
        PRINTER = MyBase.OnStartPage(document, e)
        SHEET = New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
        SHEET.SetResolution(100, 100)
        Dim G As Graphics = Graphics.FromImage(SHEET)
        G.Clear(Color.White)
        Return G
    End Function

    Public Overrides Sub OnEndPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs)
        ' ビットマップの Graphics を先に閉じないと、後で cairo が解放済みの画素を写しに行く
        e.Graphics.Dispose()
        PRINTER.DrawImage(SHEET, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
        MyBase.OnEndPage(document, e)
        SHEET.Dispose()
    End Sub

End Class
