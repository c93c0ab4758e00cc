' Sends the form's printed sheets to the printer, either one sheet chosen by index or the whole
' set in sequence. Both handlers first call BitmapPrintController.UseFor on the form. They then
' set the shared field BPNON to a sheet index immediately before calling Print on the
' PrintDocument for that sheet. PrintDocument.Print raises its page events synchronously, so any
' code that reads BPNON while that sheet prints sees the index of the sheet in progress. The value
' of PageCount(4), 5 or 6, picks between two sheet orders; the second inserts PrintDocument11 and
' PrintDocument24 at indexes 7 and 8. Every print failure becomes an exclamation box with code 999
' saying the printer is off or not connected.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Prints the single sheet whose index equals NumericUpDown1.Value, using the same
    ''' index-to-document table that Button1_Click walks through in full. Nothing prints and no
    ''' message appears when PageCount(4) is neither 5 nor 6, or when the value matches no Case.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Called before the Select, so it takes effect whichever sheet is chosen; Button1_Click
        ' also calls it before its first Print.
        BitmapPrintController.UseFor(Me)
        ' The 5 layout accepts indexes 0 to 14. A spinner value of 15 or 16, valid in the 6
        ' layout, matches no Case here and silently does nothing.
        If PageCount(4) = 5 Then
            ' NumericUpDown.Value is a Decimal compared against the integer Case constants. Each
            ' Case sets BPNON to the same number it matched, so BPNON always equals the selected
            ' index.
            Select Case NumericUpDown1.Value
                Case 0
                    Try
                        ' BPNON must be assigned before Print, because the call runs this sheet's
                        ' page events before it returns.
                        BPNON = 0
                        ' Index 0 is PrintDocument26 in both layouts, so the document numbers do
                        ' not follow the index order.
                        PrintDocument26.Print()
                    Catch ex As System.Exception When Err.Number = 482
                        ' Whether or not Err.Number is 482, the user sees this same warning; the
                        ' filter only decides which Catch clause handles the exception.
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 1
                    Try
                        BPNON = 1
                        PrintDocument1.Print()
                    Catch ex As System.Exception When Err.Number = 482
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 2
                    Try
                        BPNON = 2
                        PrintDocument23.Print()
                    Catch ex As System.Exception When Err.Number = 482
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 3
                    Try
                        BPNON = 3
                        ' From index 3 on, a single unfiltered Catch handles every exception from
                        ' Print and shows the same warning.
                        PrintDocument2.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 4
                    Try
                        BPNON = 4
                        PrintDocument3.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 5
                    Try
                        BPNON = 5
                        PrintDocument4.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 6
                    Try
                        BPNON = 6
                        PrintDocument5.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 7
                    Try
                        BPNON = 7
                        PrintDocument7.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 8
                    Try
                        BPNON = 8
                        PrintDocument8.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 9
                    Try
                        BPNON = 9
                        PrintDocument9.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 10
                    Try
                        BPNON = 10
                        PrintDocument10.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 11
                    Try
                        BPNON = 11
                        ' Index 11 in this layout is PrintDocument20; in the 6 layout
                        ' PrintDocument20 moves to index 13.
                        PrintDocument20.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 12
                    Try
                        BPNON = 12
                        PrintDocument21.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 13
                    Try
                        BPNON = 13
                        PrintDocument22.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 14
                    Try
                        BPNON = 14
                        PrintDocument25.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
            End Select
        ElseIf PageCount(4) = 6 Then
            ' The 6 layout has two more sheets, indexes 0 to 16. Indexes 0 to 6 map to the same
            ' documents as in the 5 layout.
            Select Case NumericUpDown1.Value
                Case 0
                    Try
                        BPNON = 0
                        PrintDocument26.Print()
                    Catch ex As System.Exception When Err.Number = 482
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 1
                    Try
                        BPNON = 1
                        PrintDocument1.Print()
                    Catch ex As System.Exception When Err.Number = 482
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 2
                    Try
                        BPNON = 2
                        PrintDocument23.Print()
                    Catch ex As System.Exception When Err.Number = 482
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 3
                    Try
                        BPNON = 3
                        PrintDocument2.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 4
                    Try
                        BPNON = 4
                        PrintDocument3.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 5
                    Try
                        BPNON = 5
                        PrintDocument4.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 6
                    Try
                        BPNON = 6
                        PrintDocument5.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 7
                    Try
                        BPNON = 7
                        ' PrintDocument11 and the next sheet, PrintDocument24, exist only in this
                        ' layout. They push every later sheet two places up; for example,
                        ' PrintDocument7 is index 7 with 5 pages but index 9 here.
                        PrintDocument11.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 8
                    Try
                        BPNON = 8
                        ' Index 8 is PrintDocument24, the second sheet found only in this layout.
                        PrintDocument24.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 9
                    Try
                        BPNON = 9
                        ' From here the 5-layout list resumes with PrintDocument7, with each index
                        ' two higher than in the first branch.
                        PrintDocument7.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 10
                    Try
                        BPNON = 10
                        PrintDocument8.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 11
                    Try
                        BPNON = 11
                        PrintDocument9.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 12
                    Try
                        BPNON = 12
                        PrintDocument10.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 13
                    Try
                        BPNON = 13
                        PrintDocument20.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 14
                    Try
                        BPNON = 14
                        PrintDocument21.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 15
                    Try
                        BPNON = 15
                        PrintDocument22.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
                Case 16
                    Try
                        BPNON = 16
                        ' The last index, 16, prints PrintDocument25, which is also the final
                        ' sheet (index 14) of the 5 layout.
                        PrintDocument25.Print()
                    Catch
                        MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                    End Try
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Prints every sheet in index order from 0 upward, with the same order and BPNON values that
    ''' Button4_Click uses for single sheets.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BitmapPrintController.UseFor(Me)
        ' Every print is inside Try. If one fails, the warning is shown and no later sheet is
        ' sent.
        Try
            BPNON = 0
            ' Indexes 0 to 6 print whatever PageCount(4) holds; if it is neither 5 nor 6, only
            ' these seven sheets go out.
            PrintDocument26.Print()

        ' Each BPNON assignment comes before its Print, so the value seen during printing matches
        ' the sheet being printed.
        BPNON = 1
        PrintDocument1.Print()

        BPNON = 2
        PrintDocument23.Print()

        BPNON = 3
        PrintDocument2.Print()

        BPNON = 4
        PrintDocument3.Print()

        BPNON = 5
        PrintDocument4.Print()

        BPNON = 6
        PrintDocument5.Print()

        ' With 5, indexes 7 to 14 follow, fifteen sheets in all; with 6, indexes 7 to 16 follow,
        ' seventeen sheets in all.
        If PageCount(4) = 5 Then
            BPNON = 7
            PrintDocument7.Print()

            BPNON = 8
            PrintDocument8.Print()

            BPNON = 9
            PrintDocument9.Print()

            BPNON = 10
            PrintDocument10.Print()

            BPNON = 11
            PrintDocument20.Print()

            BPNON = 12
            PrintDocument21.Print()

            BPNON = 13
            PrintDocument22.Print()

            BPNON = 14
            PrintDocument25.Print()

        ElseIf PageCount(4) = 6 Then
            ' The two sheets that only this layout has come right after index 6, before
            ' PrintDocument7.
            BPNON = 7
            PrintDocument11.Print()

            BPNON = 8
            PrintDocument24.Print()

            BPNON = 9
            PrintDocument7.Print()

            BPNON = 10
            PrintDocument8.Print()

            BPNON = 11
            PrintDocument9.Print()

            BPNON = 12
            PrintDocument10.Print()

            BPNON = 13
            PrintDocument20.Print()

            BPNON = 14
            PrintDocument21.Print()

            BPNON = 15
            PrintDocument22.Print()

            BPNON = 16
            PrintDocument25.Print()

        End If
        Catch
            ' This Catch takes any exception from any Print above. Nothing here retries the sheets
            ' printed before the failure, and BPNON keeps the index of the sheet whose print
            ' failed.
            MsgBox("ErrorNo=999" & vbCrLf & "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Class
