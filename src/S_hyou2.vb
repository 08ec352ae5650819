' Lets the user pick a purchaser, lists that purchaser's purchase records (a day and a quantity
' per row) from the table named by myTable in gvList, edits them, and writes them back. Choosing
' in CmbKounyu fills the detail boxes and the grid, and CmbGroup narrows the purchaser list and
' clears that choice. Each cell is checked in gvList_CellValidating and each row again before
' writing. CmdSave_Click and CmbSinki_Click both delete every myTable record whose second field
' equals Txtdetail(0) and re-add one record per filled grid row, so the grid becomes that
' purchaser's whole set. LblKei shows the quantity total, refreshed after filling, each quantity
' edit and each delete, and column 0 holds 1-based row numbers that several handlers rewrite.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Friend Class S_hyou2
	Inherits BaseForm
    ''' <summary>
    ''' Fills the detail boxes and the grid for the chosen purchaser. GetSEQ(CmbKounyu.Text) is
    ''' matched against field 0 of t_購入者一覧 and field 1 of myTable, and boxes 0, 2, 3 and 4 take
    ''' fields 0, 2, 3 and 4 (box 1 is untouched). Adding rows is switched off first so the
    ''' uncommitted placeholder row is not among the rows removed, because the grid refuses to
    ''' remove it.
    ''' </summary>
    Private Sub CmbKounyu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbKounyu.SelectedIndexChanged
        Dim rs As DAO.Recordset
        Dim i As Short

        Dim Kei As Integer

        With gvList

            .AllowUserToAddRows = False

            ' ToList copies the rows, so removing them does not alter the collection being
            ' enumerated.
            For Each row As DataGridViewRow In .Rows.Cast(Of DataGridViewRow)().ToList()
                .Rows.Remove(row)
            Next row
        End With

        rs = DB.OpenRecordset("t_購入者一覧")
        While Not rs.EOF
            ' The whole table is scanned. If no row matches, the boxes keep the previous
            ' purchaser's values.
            If GetSEQ(CmbKounyu.Text) = rs.Fields(0).Value Then
                Txtdetail(0).Text = rs.Fields(0).Value
                For i = 2 To 4
                    Txtdetail(i).Text = Convert.ToString(rs.Fields(i).Value)
                Next
            End If
            rs.MoveNext()
        End While
        rs.Close()
        rs = Nothing

        rs = DB.OpenRecordset(myTable)

        Dim r As Integer
        i = 1
        gvList.Rows.Clear()

        While Not rs.EOF
            ' Matching rows are numbered from 1 in column 0. Field 0 fills the day column and
            ' field 6 the quantity column.
            If GetSEQ(CmbKounyu.Text) = rs.Fields(1).Value Then
                r = gvList.Rows.Add()
                gvList(0, r).Value = i
                gvList(1, r).Value = rs.Fields(0).Value
                gvList(2, r).Value = rs.Fields(6).Value
                i = i + 1
            End If
            rs.MoveNext()
        End While

        rs.Close()
        rs = Nothing


        ' Empty quantity cells are skipped. For example, 1200, 350 and an empty cell give 1550,
        ' shown as "1,550 " with the format's trailing space.
        Kei = 0
        For i = 0 To gvList.RowCount - 1
            If IsNothing(gvList(2, i).Value) Then
                Continue For
            End If
            Kei = Kei + CInt(gvList(2, i).Value)
        Next
        LblKei.Text = VB6.Format(Kei, "#,###,### ")

        ' Turned back on only after filling, so the placeholder row sits after the loaded rows.
        gvList.AllowUserToAddRows = True

    End Sub
    Private Sub CmbKounyu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CmbKounyu.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter (13) is turned into Tab so focus moves on, and the key is marked handled so the
        ' combo does not act on it.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Before K_shinki is opened, offers to save. With no purchaser text the prompt is skipped and
    ''' handled as No. Yes validates and saves, then opens K_shinki. No opens it without saving.
    ''' Cancel does nothing. Either opening path first stores this form's name in myForm.
    ''' </summary>
    Private Sub CmbSinki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSinki.Click
        Dim Nyuryoku As Object
        If CmbKounyu.Text <> "" Then
            Nyuryoku = MsgBox("購入者情報の新規入力画面へ移る前に現在の内容を保存します。" + vbLf + "よろしいですか？" + vbLf + "保存して移動する場合は【はい】" + vbLf + "保存しないで移動する場合は【いいえ】" + vbLf + "移動しない場合は【キャンセル】" + vbLf + "をクリックしてください。", MsgBoxStyle.YesNoCancel, "入力データの保存の確認")
        Else
            Nyuryoku = MsgBoxResult.No
        End If

        If Nyuryoku = MsgBoxResult.Yes Then

            Dim i, j As Integer
            Dim rs As DAO.Recordset

            With gvList

                For i = 0 To .RowCount - 1
                    If .Rows(i).IsNewRow Then
                        Continue For
                    End If

                    ' Rows with both day and quantity empty are ignored. A row with only one of
                    ' them filled stops the save at the loop below.
                    If IsNothing(.Item(1, i).Value) AndAlso IsNothing(.Item(2, i).Value) Then
                        Continue For
                    End If

                    ' Any empty cell from column 1 onward aborts before the database is touched
                    ' and selects that cell for the user.
                    For j = 1 To .ColumnCount - 1
                        If IsNothing(.Item(j, i).Value) Then
                            MsgBox("未入力の個所があります。" + vbLf + "入力をしてください。", MsgBoxStyle.OkOnly, "未入力データの確認")
                            .Item(j, i).Selected = True
                            Exit Sub
                        End If
                    Next

                    If (IsNothing(.Item(1, i).Value)) = False Then
                        If IsNumeric(.Item(1, i).Value) = False Then
                            MsgBox("日付の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                            .Item(1, i).Selected = True
                            Exit Sub
                        End If
                    End If

                    If (IsNothing(.Item(2, i).Value)) = False Then
                        If IsNumeric(.Item(2, i).Value) = False Then
                            MsgBox("購入数量の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                            .Item(2, i).Selected = True
                            Exit Sub
                        End If
                    End If

                    ' Rejects fractions. CInt rounds, so 2.5 becomes 2, which differs from 2.5,
                    ' while 3 passes.
                    If CDbl(.Item(2, i).Value) <> CInt(.Item(2, i).Value) Then
                        MsgBox("購入数量は整数で入力してください。", MsgBoxStyle.OkOnly, "購入数量エラー")
                        .Item(2, i).Selected = True
                        Exit Sub
                    End If

                Next
            End With

            ' Unlike CmdSave_Click, no empty-grid or empty-purchaser check runs here before the
            ' purchaser's existing records are deleted.
            rs = DB.OpenRecordset(myTable)

            While Not rs.EOF
                ' Deleting the current record and then calling MoveNext keeps the scan going past
                ' it.
                If rs.Fields(1).Value = Txtdetail(0).Text Then
                    rs.Delete()
                End If
                rs.MoveNext()
            End While

            With gvList
                For i = 0 To .Rows.Count - 1
                    ' The placeholder row is not skipped by index here. Its cells are Nothing, so
                    ' this condition leaves it out.
                    If ((IsNothing(.Item(1, i).Value)) = False) Or ((IsNothing(.Item(2, i).Value)) = False) Then

                        rs.AddNew()
                        rs.Fields("日付").Value = .Item(1, i).Value
                        rs.Fields("購入数量").Value = .Item(2, i).Value
                        rs.Fields("SEQ_購入者").Value = Txtdetail(0).Text
                        ' The name comes from GetName on the combo text rather than from a detail
                        ' box. The group field is set only when Txtdetail(4) has text.
                        rs.Fields("氏名").Value = GetName(CmbKounyu.Text)

                        rs.Fields("所在地").Value = Txtdetail(2).Text
                        rs.Fields("電話番号").Value = Txtdetail(3).Text
                        If Txtdetail(4).Text <> "" Then
                            rs.Fields("所属農林漁協等組合名").Value = Txtdetail(4).Text
                        End If
                        rs.Update()
                    End If
                Next
            End With

            rs.Close()
            rs = Nothing

            MsgBox("データの保存が完了しました。" + vbLf + "購入者情報の新規入力画面へと移動します。", MsgBoxStyle.OkOnly, "データ保存の確認")

            myForm = Me.Name
            K_shinki.DefInstance.Show()

        ElseIf Nyuryoku = MsgBoxResult.No Then
            myForm = Me.Name
            K_shinki.DefInstance.Show()


        ElseIf Nyuryoku = MsgBoxResult.Cancel Then


        End If


    End Sub
    ''' <summary>
    ''' Removes the rows of all selected cells from the grid only; the database changes only on a
    ''' later save. Several selected cells in one row give one entry, and the placeholder row is
    ''' never collected. The total is then recomputed over numeric quantities and column 0 is
    ''' renumbered. For example, removing rows 2 and 4 of 5 leaves rows numbered 1 to 3.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click

        If MsgBox("選択されたデータを削除してもよろしいですか？", MsgBoxStyle.YesNo, "データの削除") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim i As Short
        Dim Kei As Integer
        Dim DeleteList As New List(Of DataGridViewRow)

        With gvList

            For Each cell As DataGridViewCell In .SelectedCells

                If .Rows(cell.RowIndex).IsNewRow Then
                    Continue For
                End If

                If Not DeleteList.Contains(.Rows(cell.RowIndex)) Then
                    DeleteList.Add(.Rows(cell.RowIndex))
                End If
            Next

            For Each row2 As DataGridViewRow In DeleteList
                .Rows.Remove(row2)
            Next

            Kei = 0
            For i = 0 To .RowCount - 1
                If .Rows(i).IsNewRow Then
                    Continue For
                End If
                If IsNumeric(.Item(2, i).Value) Then
                    Kei = Kei + CLng(.Item(2, i).Value)
                End If
            Next

            LblKei.Text = VB6.Format(Kei, "#,###,### ")

            For i = 0 To .RowCount - 1
                .Item(0, i).Value = i + 1
            Next i

        End With

    End Sub
    ''' <summary>
    ''' Appends a blank row, then renumbers column 0 for every row so the numbers stay in order.
    ''' </summary>
    Private Sub CmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInsert.Click

        gvList.Rows.Add()
        Dim num As Integer
        For num = 0 To gvList.RowCount - 1
            gvList.Item(0, num).Value = num + 1
        Next num
    End Sub
    ''' <summary>
    ''' Returns to S_hyou after a confirmation that unsaved edits will be lost. WndProc also sends
    ''' the window's close button here.
    ''' </summary>
    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        If MsgBox("作成ボタンを押して保存した後、" & vbLf & "新たに入力されたデータもしくは修正されたデータがあった場合、" & vbLf & "保存されませんがよろしいですか？" & vbLf & "総括表入力画面に戻る場合は「はい」をクリックしてください。", MsgBoxStyle.YesNo, "一括入力終了の確認") = MsgBoxResult.No Then
            Exit Sub
        End If

        S_hyou.DefInstance.Show()
        Me.Close()
    End Sub
    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click

        If MsgBox("データを保存しますか", MsgBoxStyle.YesNo, "入力データの保存の確認") = MsgBoxResult.No Then
            Exit Sub
        End If


        With gvList
            Dim i, j As Short
            Dim rs As DAO.Recordset
            ' When the first row is the placeholder, the grid has no real rows and nothing is
            ' saved.
            If .Rows(0).IsNewRow Then
                MsgBox("データがありません。", MsgBoxStyle.OkOnly, "未入力データの確認")
                .Item(1, 0).Selected = True
                Exit Sub
            End If
            ' Txtdetail(0) is empty until a purchaser is chosen, and CmbGroup_SelectedIndexChanged
            ' clears it again.
            If Txtdetail(0).Text = "" Then
                MsgBox("購入者が選択されていません。", MsgBoxStyle.OkOnly, "未入力データの確認")
                Exit Sub
            End If
            For i = 0 To .RowCount - 1
                If .Rows(i).IsNewRow Then
                    Continue For
                End If

                ' Both operands are plain checks with no side effects, so And works the same as
                ' the AndAlso used further down.
                If IsNothing(.Item(1, i).Value) And IsNothing(.Item(2, i).Value) Then
                    Continue For
                End If

                For j = 1 To .ColumnCount - 1
                    If IsNothing(.Item(j, i).Value) Then
                        MsgBox("未入力の個所があります。" + vbLf + "入力をしてください。", MsgBoxStyle.OkOnly, "未入力データの確認")
                        .Item(j, i).Selected = True
                        Exit Sub
                    End If
                Next

                If IsNothing(.Item(1, i).Value) = False Then
                    If IsNumeric(.Item(1, i).Value) = False Then
                        MsgBox("日付の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                        .Item(1, i).Selected = True
                        Exit Sub
                    End If
                End If

                If IsNothing(.Item(2, i).Value) = False Then
                    If IsNumeric(.Item(2, i).Value) = False Then
                        MsgBox("購入数量の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                        .Item(2, i).Selected = True
                        Exit Sub
                    End If
                End If

                ' Same fraction check as in CmbSinki_Click: 2.5 is rejected because CInt gives 2.
                If CDbl(.Item(2, i).Value) <> CInt(.Item(2, i).Value) Then
                    MsgBox("購入数量は整数で入力してください。", MsgBoxStyle.OkOnly, "購入数量エラー")
                    .Item(2, i).Selected = True
                    Exit Sub
                End If

            Next

            ' Validation has fully passed by this point. All stored records for this purchaser are
            ' deleted, then each kept grid row is added back.
            rs = DB.OpenRecordset(myTable)

            While Not rs.EOF
                If rs.Fields(1).Value = Txtdetail(0).Text Then
                    rs.Delete()
                End If
                rs.MoveNext()
            End While
            For i = 0 To .RowCount - 1
                If .Rows(i).IsNewRow Then
                    Continue For
                End If

                If IsNothing(.Item(1, i).Value) AndAlso IsNothing(.Item(2, i).Value) Then
                    Continue For
                End If

                rs.AddNew()
                rs.Fields("日付").Value = .Item(1, i).Value
                rs.Fields("購入数量").Value = .Item(2, i).Value
                rs.Fields("SEQ_購入者").Value = Txtdetail(0).Text
                rs.Fields("氏名").Value = GetName(CmbKounyu.Text)

                rs.Fields("所在地").Value = Txtdetail(2).Text
                rs.Fields("電話番号").Value = Txtdetail(3).Text
                If Txtdetail(4).Text <> "" Then
                    rs.Fields("所属農林漁協等組合名").Value = Txtdetail(4).Text
                End If
                rs.Update()
            Next

            rs.Close()
            rs = Nothing

        End With
        MsgBox("データを保存しました。", MsgBoxStyle.OkOnly, "データの保存の確認")

    End Sub
    ''' <summary>
    ''' Fills CmbKounyu with entries of field 1, three spaces and field 0 from GetKounyuSQL("1"). It
    ''' fills CmbGroup with group names after a blank first entry, which
    ''' CmbGroup_SelectedIndexChanged treats as no filter. Month and year are copied from S_hyou for
    ''' day validation. Columns 1 and 2 are typed Integer, so text that cannot be parsed raises
    ''' DataError.
    ''' </summary>
    Private Sub S_hyou2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim rs As DAO.Recordset

        rs = DB.OpenRecordset(GetKounyuSQL("1"))

        While Not rs.EOF
            CmbKounyu.Items.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
            rs.MoveNext()
        End While
        rs.Close()

        rs = DB.OpenRecordset("t_グループ一覧")
        CmbGroup.Items.Add("")
        While Not rs.EOF
            CmbGroup.Items.Add(rs.Fields(1).Value)
            rs.MoveNext()
        End While
        rs.Close()

        LblMonth.Text = S_hyou.DefInstance.LblMonth.Text
        LblYear.Text = S_hyou.DefInstance.LblYear.Text

        With gvList
            .ColumnCount = 3

            .Columns(0).Frozen = True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(1).ValueType = GetType(Integer)
            .Columns(2).ValueType = GetType(Integer)


            .Columns(0).HeaderText = "SEQ"
            .Columns(1).HeaderText = "日付"
            .Columns(2).HeaderText = "購入数量（㍑）"

            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            LblKei.Text = ""
            .AutoResizeColumns()
        End With

    End Sub
    ''' <summary>
    ''' Keeps column 0 equal to the row index plus one. Columns 1 and 2 allow an empty value; any
    ''' other value must be numeric. Column 1 needs a nonzero day within the month's limit. Column 2
    ''' needs a whole number and refreshes the total. Setting e.Cancel keeps the user in the cell
    ''' until the value is corrected.
    ''' </summary>
    Private Sub gvList_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles gvList.CellValidating


        With gvList

            Dim i As Short = 0
            Dim Kei As Integer

            If IsNothing(.Item(0, e.RowIndex).Value) Then
                .Item(0, e.RowIndex).Value = e.RowIndex + 1
            ElseIf CInt(.Item(0, e.RowIndex).Value) <> e.RowIndex + 1 Then
                .Item(0, e.RowIndex).Value = e.RowIndex + 1
            End If

            If e.ColumnIndex = 1 Then
                With gvList

                    If IsNothing(e.FormattedValue) Then
                        Exit Sub
                    ElseIf Convert.ToString(e.FormattedValue) = "" Then
                        Exit Sub
                    End If

                    If IsNumeric(e.FormattedValue) = False Then
                        MsgBox("文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                        e.Cancel = True
                        Exit Sub
                    End If

                    If CInt(e.FormattedValue) = 0 Then
                        MsgBox("日付が間違っています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                        e.Cancel = True
                        Exit Sub
                    End If


                    ' With Option Strict Off, the label text is compared with the numeric cases. A
                    ' month label outside 1 to 12 matches no case, so no upper limit is applied.
                    Select Case LblMonth.Text
                        Case 1, 3, 5, 7, 8, 10, 12
                            If CInt(e.FormattedValue) > 31 Then
                                MsgBox("日付が間違っています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                                e.Cancel = True
                                Exit Sub
                            End If

                        Case 4, 6, 9, 11
                            If CInt(e.FormattedValue) > 30 Then
                                MsgBox("日付が間違っています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                                e.Cancel = True
                                Exit Sub
                            End If

                        Case 2
                            Select Case LblYear.Text
                                ' For February, a year label of 20, 24, … 44 allows 29 days and
                                ' any other value allows 28. For example, year 23 rejects day 29.
                                Case 20, 24, 28, 32, 36, 40, 44
                                    If CInt(e.FormattedValue) > 29 Then
                                        MsgBox("日付が間違っています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                                        e.Cancel = True
                                        Exit Sub
                                    End If

                                Case Else
                                    If CInt(e.FormattedValue) > 28 Then
                                        MsgBox("日付が間違っています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                            End Select
                    End Select

                End With


            ElseIf e.ColumnIndex = 2 Then
                With gvList

                    If IsNothing(e.FormattedValue) Then
                        Exit Sub
                    ElseIf Convert.ToString(e.FormattedValue) = "" Then
                        Exit Sub
                    End If

                    If IsNumeric(e.FormattedValue) = False Then
                        MsgBox("購入数量の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                        e.Cancel = True
                        Exit Sub
                    End If

                    If CDbl(e.FormattedValue) <> CInt(e.FormattedValue) Then
                        MsgBox("購入数量は整数で入力してください", MsgBoxStyle.OkOnly, "入力エラー")
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Negative quantities are accepted but shown in red.
                    If CInt(e.FormattedValue) < 0 Then
                        .Item(2, e.RowIndex).Style.ForeColor = Color.Red
                    Else
                        .Item(2, e.RowIndex).Style.ForeColor = Color.Black
                    End If

                    ' The edited row uses e.FormattedValue because the cell's Value is not
                    ' committed during validation. For example, rows 100 and 50 with the second
                    ' edited to 80 give 180.
                    Kei = 0
                    For i = 0 To .RowCount - 1
                        If IsDBNull(e.FormattedValue) OrElse IsDBNull(.Item(2, i).Value) Then
                            Continue For
                        End If

                        If IsNothing(IIf(i = e.RowIndex, e.FormattedValue, gvList.Item(2, i).Value)) Then
                            Continue For
                        End If

                        Kei = Kei + CInt(IIf(i = e.RowIndex, e.FormattedValue, gvList.Item(2, i).Value))

                    Next

                    LblKei.Text = VB6.Format(Kei, "#,###,### ")
                End With
            End If
        End With

    End Sub
    ''' <summary>
    ''' Cancelling here stops the grid from showing its default error dialog when a value cannot be
    ''' converted to Integer.
    ''' </summary>
    Private Sub gvList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gvList.DataError
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Reloads the purchaser list for the chosen group. A blank choice uses GetKounyuSQL("0").
    ''' Otherwise a join selects that group's purchasers in SEQ order, with quotes in the name
    ''' doubled and rows whose フリガナ equals a fixed marker value left out.
    ''' </summary>
    Private Sub CmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbGroup.SelectedIndexChanged
        Dim SQL As String
        Dim CBGroup As String
        Dim rs As DAO.Recordset
        Dim i As Short

        CBGroup = CmbGroup.SelectedItem

        If CBGroup = "" Then
            rs = DB.OpenRecordset(GetKounyuSQL("0"))
        Else
            SQL = ""
            SQL = SQL & "SELECT t_購入者一覧.* "
            SQL = SQL & "FROM (t_グループ登録リスト "
            SQL = SQL & "INNER JOIN t_購入者一覧 ON "
            SQL = SQL & "t_グループ登録リスト.SEQ_購入者 = t_購入者一覧.SEQ_購入者) "
            SQL = SQL & "INNER JOIN t_グループ一覧 ON "
            SQL = SQL & "t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
            SQL = SQL & "WHERE (((t_グループ一覧.グループ名)='" & Replace(CBGroup, "'", "''") & "') and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
            SQL = SQL & "ORDER BY t_購入者一覧.SEQ_購入者"
            SQL = SQL & ";"
            rs = DB.OpenRecordset(SQL)
        End If

        CmbKounyu.Items.Clear()


        While Not rs.EOF
            CmbKounyu.Items.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
            rs.MoveNext()
        End While
        rs.Close()

        ' The chosen purchaser is dropped with the list, so a save needs one chosen again.
        Txtdetail(0).Clear()
        For i = 2 To 4
            Txtdetail(i).Clear()
        Next

    End Sub
    ''' <summary>
    ''' Compares columns 0 to 2 as numbers. A non-numeric or empty cell gets Long.MaxValue when
    ''' ascending and Long.MinValue when descending, so it ends up last either way. For example,
    ''' ascending 5, empty, 2 sorts to 2, 5, empty. Column 0 is then rewritten with row numbers.
    ''' </summary>
    Private Sub gvList_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles gvList.SortCompare

        Dim intCar1 As Long
        Dim intCar2 As Long

        Select Case e.Column.Index
            Case 0, 1, 2
                If Not IsNumeric(e.CellValue1) Then
                    intCar1 = IIf(gvList.SortOrder = SortOrder.Ascending, Long.MaxValue, Long.MinValue)
                Else
                    intCar1 = e.CellValue1
                End If
                If Not IsNumeric(e.CellValue2) Then
                    intCar2 = IIf(gvList.SortOrder = SortOrder.Ascending, Long.MaxValue, Long.MinValue)
                Else
                    intCar2 = e.CellValue2
                End If

                e.SortResult = IIf(intCar1 > intCar2, 1, IIf(intCar1 = intCar2, 0, -1))
                e.Handled = True
        End Select

        Dim num As Integer
        For num = 0 To gvList.RowCount - 1
            gvList.Item(0, num).Value = num + 1
        Next num

    End Sub
    ''' <summary>
    ''' Catches the title-bar close so it goes through the same confirmation as the return button.
    ''' </summary>
    <Security.Permissions.SecurityPermissionAttribute(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const SC_CLOSE As Int32 = &HF060
        ' 274 is the system-command message, and masking with &HFFF0 drops its low four bits
        ' before comparing with SC_CLOSE. The message is not passed on, so answering No keeps the
        ' form open. Me.Close in CmdReturn_Click does not send this message, so the close cannot
        ' loop back here.
        If m.Msg = 274 AndAlso (m.WParam.ToInt64 And &HFFF0L) = SC_CLOSE Then
            cmdReturn.PerformClick()
            Return
        End If
        MyBase.WndProc(m)
    End Sub
End Class
