Option Explicit On

''' <summary>
''' 明細の印刷一覧: the detail sheets of the summary sheet chosen in S_print (s_view2's 明細 button).
''' </summary>
Friend Class S_print2
    Inherits BaseForm

    Private Sub S_print2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim myName As String
        Dim ii As Short
        Dim td As DAO.TableDef

        ' Detail sheets are named as S_Meisai2 names them, numbered from 001 up to myMeisai; only
        ' those that exist are listed.
        For ii = 1 To myMeisai
            ' Year and month get two digits and ii three: myYear 5, myMonth 3 and ii 7 give
            ' ts_0503_, then myTouroku, then _007.
            myName = "ts_" & Format(myYear, "00") & Format(myMonth, "00") & "_" & myTouroku & "_" & Format(ii, "000")
            ' The whole table list is scanned for each number, so a sheet that doesn't exist adds
            ' no row and its number is simply skipped on screen.
            For Each td In DB.TableDefs
                If td.Name = myName Then
                    With ListView1.Items.Add(StrConv(myYear & "年" & Format(myMonth, "00") & "月", VbStrConv.Wide))
                        .SubItems.Add(myTouroku)
                        .SubItems.Add(myJigyousyo)
                        .SubItems.Add(StrConv("明細" & Format(ii, "000"), VbStrConv.Wide))
                        ' The table name goes in the fifth column, SubItems(4), which
                        ' CmdPrint_Click reads to find the table to print.
                        .SubItems.Add(myName)
                    End With
                End If
            Next td
        Next ii

    End Sub

    Private Sub CmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click

        Dim SW_Data As DAO.Recordset
        Dim DR_Data As DAO.Recordset
        Dim Drow As Short
        Dim Xrow As Short
        Dim Mod11 As Short
        Dim S_view3Frm As S_view3

        ' Only the first selected row is printed, even if several are selected.
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("印刷する明細を選択してください。")
            Exit Sub
        End If

        '印刷用テーブル空に
        DB.Execute("DELETE * FROM p_明細;")
        ' Opened after the DELETE, so it starts empty and the rows added below make up the whole
        ' print table.
        SW_Data = DB.OpenRecordset("p_明細")
        ' The ORDER BY sets the print order, and Print SEQ below numbers the rows 1, 2, 3 in that
        ' order.
        DR_Data = DB.OpenRecordset("SELECT * FROM [" & ListView1.SelectedItems(0).SubItems(4).Text & "] ORDER BY 日付, SEQ_購入者;")
        Drow = 0

        '購入者データがない場合は印刷しない。
        If DR_Data.EOF = True Then
            MsgBox("データがありません。", , "印刷エラー")
            ' p_明細 has already been emptied, so leaving here leaves the print table empty and
            ' S_view3 is not opened.
            SW_Data.Close()
            DR_Data.Close()
            DR_Data = Nothing
            Exit Sub
        End If

        '印刷用テーブルに追加
        Do Until DR_Data.EOF
            Drow = Drow + 1
            SW_Data.AddNew()
            SW_Data.Fields("Print SEQ").Value = Drow
            SW_Data.Fields("日付").Value = DR_Data.Fields("日付").Value
            ' Name and address are cut to their first 26 and 42 characters.
            SW_Data.Fields("氏名").Value = Mid(DR_Data.Fields("氏名").Value, 1, 26)
            SW_Data.Fields("所在地").Value = Mid(DR_Data.Fields("所在地").Value, 1, 42)
            SW_Data.Fields("電話番号").Value = DR_Data.Fields("電話番号").Value
            SW_Data.Fields("購入数量").Value = DR_Data.Fields("購入数量").Value
            SW_Data.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
            DR_Data.MoveNext()
        Loop
        DR_Data.Close()
        DR_Data = Nothing

        '11で割った余りを計算してから行調整
        Mod11 = (Drow Mod 11)
        If Mod11 <> 0 Then
            For Xrow = (Drow + 1) To (Drow + (11 - Mod11))
                SW_Data.AddNew()
                SW_Data.Fields("Print SEQ").Value = Xrow
                SW_Data.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
            Next Xrow
        End If

        SW_Data.Close()
        SW_Data = Nothing

        ' The header is the one S_print has just filled for the same dealer and month.
        DB.Execute("DELETE * FROM p_明細ヘッダ;")
        DB.Execute("INSERT INTO p_明細ヘッダ (処理年月, 販売業者住所, 販売業者氏名, 日付欄, 県コード, 業者番号, 元売コード) " & _
                   "SELECT 処理年月, 販売業者住所, 販売業者氏名, 日付欄, 県コード, 業者番号, 元売コード FROM p_総括表ヘッダ;")

        ' S_view3 opens only after both print tables are filled, and ShowDialog waits until it
        ' closes.
        S_view3Frm = New S_view3
        S_view3Frm.ShowDialog()

    End Sub

    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReturn.Click
        Me.Close()
    End Sub

End Class
