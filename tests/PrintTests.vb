' 倍率・閉じる・印刷
Module PrintTests

    Function All() As Dictionary(Of String, Action)
        Return New Dictionary(Of String, Action) From {
            {"倍率 sets the preview zoom, 自動 sets AutoZoom", AddressOf Zoom},
            {"閉じる closes the form", AddressOf CloseButton}
        }
    End Function

    Sub Zoom()
        UseSample("sample.dat")
        Dim G As GOPRI = OpenGopri()
        G.ComboBox6.SelectedItem = "200%"
        Check(G.PrintPreviewControl1.Zoom = 2 AndAlso Not G.PrintPreviewControl1.AutoZoom, "200%")
        G.ComboBox6.SelectedItem = " 10%"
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

End Module
