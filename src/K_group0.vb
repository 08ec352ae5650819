' Lets the user add, rename and delete rows of the group table t_グループ一覧, shown in ListView1 as
' group number and name, and hands the resulting list back to the K_group1 form held in Opener.
' Each edit handler writes through a DAO recordset and then rebuilds ListView1 from the table in
' group-number order, so check marks are cleared after every change. Deleting a group also removes
' its rows from t_グループ登録リスト. Leaving the form, whether by btn_back or by the window's close
' command routed through WndProc, replaces the opener's list with this one and re-checks the
' groups that were checked there. Column clicks sort the list through the nested SortComparer.
Imports System.Windows.Forms

Public Class K_group0
    Inherits BaseForm

    ''' <summary>
    ''' Must hold a K_group1 before btn_back runs, because btn_back casts it with CType and then
    ''' reads and rewrites that form's ListView1.
    ''' </summary>
    Public Opener As Form

    '20130304分割出力対応
    Private Sub K_group0_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the list from the whole group table. Every item gets exactly two columns, and the
        ' sorter relies on that; the handlers below add each item whole for the same reason.
        Dim SQL As String
        Dim RS1 As DAO.Recordset

        SQL = ""
        SQL = SQL & "SELECT t_グループ一覧.* FROM t_グループ一覧;"

        RS1 = DB.OpenRecordset(SQL)
        Dim i As Short
        i = 0
        While RS1.EOF <> True

            ListView1.Items.Add(RS1.Fields("グループ番号").Value)
            ListView1.Items(i).SubItems.Add(RS1.Fields("グループ名").Value)
            i = i + 1
            RS1.MoveNext()
        End While
        RS1.Close()
        RS1 = Nothing

    End Sub

    Private Sub btn_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_back.Click
        Dim A As Short
        Dim s As Short
        Dim j As Short
        Dim fobj_group1 As K_group1
        Dim BEFORE As Short, AFTER As Short
        fobj_group1 = CType(Opener, K_group1)

        ' Holds the numbers of the groups checked in the opener's list, so those check marks can
        ' be restored after that list is rebuilt. j counts how many slots are filled.
        Dim nArr(100) As Short

        BEFORE = ListView1.Items.Count
        AFTER = fobj_group1.ListView1.Items.Count


        j = 0
        For A = 0 To AFTER - 1
            If fobj_group1.ListView1.Items(A).Checked = True Then
                ' The item text is converted to Short implicitly, so the later match against
                ' item.Text is a numeric comparison: for example, the text "7" matches 7.
                nArr(j) = fobj_group1.ListView1.Items(A).Text
                j = j + 1
            End If
        Next

        ' The opener's check marks must be read before this Clear, because they are gone
        ' afterwards.
        fobj_group1.ListView1.Items.Clear()

        ' Items are copied in this list's current display order, so a column sort made here
        ' carries over unless the opener's list is sorted by a column itself.
        For A = 0 To BEFORE - 1

            Dim item As ListViewItem = fobj_group1.ListView1.Items.Add(New ListViewItem(New String() {ListView1.Items(A).Text, ListView1.Items(A).SubItems(1).Text}))

            ' A group checked in the opener stays checked only if it still exists here. Groups
            ' deleted in this form drop out, and groups added here arrive unchecked.
            For s = 0 To j - 1
                If nArr(s) = item.Text Then
                    item.Checked = True
                End If
            Next
        Next

        Me.Close()
    End Sub

    Private Sub btn_touroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_touroku.Click
        Dim AFTER As DAO.Recordset
        ' Only this blank test trims the text. The duplicate test below compares the untrimmed
        ' text, so " A" and "A" count as different names.
        If Len(tbox_touroku.Text.Trim) = 0 Then
            MsgBox("空白のみでグループ名は作成できません。", MsgBoxStyle.OkOnly, "グループ名エラー")
            tbox_touroku.Text = ""
            Exit Sub
        End If

        ' Every row is read, and names are compared in code with =, which is an exact match,
        ' rather than filtered in SQL.
        AFTER = DB.OpenRecordset("SELECT * FROM t_グループ一覧 ORDER BY グループ番号")
        While AFTER.EOF <> True
            ' 20140319 名称検索に使用するワイルドカード等の対応
            If AFTER.Fields("グループ名").Value = tbox_touroku.Text Then
                MsgBox("このグループ名は、既に登録されています。")
                AFTER.Close()
                AFTER = Nothing
                Exit Sub
            End If
            AFTER.MoveNext()
        End While
        ' Only the name and 旧グループ番号 = 0 are written; this code does not assign the group number.
        AFTER.AddNew()
        AFTER.Fields("グループ名").Value = tbox_touroku.Text
        AFTER.Fields("旧グループ番号").Value = 0
        AFTER.Update()

        ' The same recordset is rewound and reused to refill the list, so the list follows
        ' group-number order and every check mark is dropped.
        AFTER.MoveFirst()
        ListView1.Items.Clear()
        While AFTER.EOF <> True

            ListView1.Items.Add(New ListViewItem(New String() {AFTER.Fields("グループ番号").Value, AFTER.Fields("グループ名").Value}))
            AFTER.MoveNext()
        End While
        AFTER.Close()
        AFTER = Nothing
        tbox_touroku.Text = ""
        MsgBox("グループの登録が完了しました。")
    End Sub

    Private Sub btn_rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rename.Click
        Dim AFTER As DAO.Recordset
        Dim j As Short
        Dim RENUM As Long
        Dim NAMECHG As String
        If Len(tbox_rename.Text.Trim) = 0 Then
            MsgBox("空白のみでグループ名は作成できません。", MsgBoxStyle.OkOnly, "グループ名エラー")
            tbox_rename.Text = ""
            Exit Sub
        End If

        ' The first pass only counts checked items. If items 3 and 5 are checked, RENUM = 2 and
        ' the handler stops. If none is checked it also stops, so it continues only when exactly
        ' one item is checked.
        RENUM = 0
        For j = 0 To ListView1.Items.Count - 1
            If ListView1.Items(j).Checked = True Then
                RENUM = RENUM + 1
            End If
        Next

        If RENUM > 1 Then
            MsgBox("チェックが複数のグループにされています。" & Chr(13) & _
                   "名前の変更は、１つずつ行なってください。")
            Exit Sub
        End If

        If RENUM = 0 Then
            MsgBox("変更するグループがチェックされていません。" & Chr(13) & _
                   "処理を終了します。")
            Exit Sub
        End If


        ' All rows are scanned, including the checked group itself, so renaming a group to its
        ' current name is refused as a duplicate.
        AFTER = DB.OpenRecordset("SELECT * FROM t_グループ一覧 ORDER BY グループ番号")
        While AFTER.EOF <> True

            ' 20140319 名称検索に使用するワイルドカード等の対応
            If AFTER.Fields("グループ名").Value = tbox_rename.Text Then
                MsgBox("このグループ名は、既に登録されています。")
                AFTER.Close()
                AFTER = Nothing
                Exit Sub
            End If
            AFTER.MoveNext()
        End While

        AFTER.Close()
        AFTER = Nothing

        ' RENUM is reused here. It now holds the checked item's group number, converted from the
        ' item text, and the loop stops at that single checked item.
        RENUM = 0
        For j = 0 To ListView1.Items.Count - 1
            If ListView1.Items(j).Checked = True Then
                RENUM = ListView1.Items(j).Text
                NAMECHG = tbox_rename.Text
                Exit For
            End If
        Next

        ' The number reaches the WHERE clause after conversion to Long, so only digits are spliced
        ' in. Edit and Update then act on the row whose グループ番号 equals RENUM.
        AFTER = DB.OpenRecordset("SELECT t_グループ一覧.* FROM(t_グループ一覧) WHERE (((t_グループ一覧.グループ番号)=" & RENUM & "));")
        AFTER.Edit()
        AFTER.Fields("グループ名").Value = NAMECHG
        AFTER.Update()
        AFTER.Close()
        AFTER = Nothing

        AFTER = DB.OpenRecordset("SELECT * FROM t_グループ一覧 ORDER BY グループ番号")
        ListView1.Items.Clear()
        While AFTER.EOF <> True

            ListView1.Items.Add(New ListViewItem(New String() {AFTER.Fields("グループ番号").Value, AFTER.Fields("グループ名").Value}))
            AFTER.MoveNext()
        End While
        AFTER.Close()
        AFTER = Nothing

        MsgBox("グループ名の変更が完了しました。")
        tbox_rename.Text = ""
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        Dim AFTER As DAO.Recordset
        Dim j As Short

        ' Answering No only reports the cancellation; nothing is read or changed.
        If MsgBox("グループを削除します。" & Chr(13) & "よろしいですか？", MsgBoxStyle.YesNo, "グループの削除") = MsgBoxResult.No Then
            MsgBox("処理を中止します")
        Else

            AFTER = DB.OpenRecordset("SELECT * FROM t_グループ一覧 ORDER BY グループ番号")
            ' For each table row, the list is searched for the item with the same number. The
            ' inner loop exits at that match whether or not the item is checked, so a row is
            ' deleted only when its matching item is checked.
            While AFTER.EOF <> True

                For j = 0 To ListView1.Items.Count - 1
                    If AFTER.Fields("グループ番号").Value = ListView1.Items(j).Text Then
                        If ListView1.Items(j).Checked = True Then
                            AFTER.Delete()
                            ' Member rows in t_グループ登録リスト that carry the same group number are
                            ' removed right after the group row. The number passes through CLng
                            ' before it is placed in the SQL.
                            DB.Execute("DELETE t_グループ登録リスト.* FROM(t_グループ登録リスト) WHERE (((t_グループ登録リスト.グループ番号)=" & CLng(ListView1.Items(j).Text) & "));")
                        End If
                        Exit For
                    End If
                Next
                AFTER.MoveNext()
            End While


            ' The recordset is rewound only when it reports rows, because MoveFirst on an empty
            ' DAO recordset raises an error.
            If AFTER.RecordCount <> 0 Then AFTER.MoveFirst()
            ListView1.Items.Clear()
            While AFTER.EOF <> True

                ListView1.Items.Add(New ListViewItem(New String() {AFTER.Fields("グループ番号").Value, AFTER.Fields("グループ名").Value}))
                AFTER.MoveNext()
            End While
            AFTER.Close()
            AFTER = Nothing


            MsgBox("グループの削除が完了しました。")
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

    End Sub

    ''' <summary>
    ''' Orders ListViewItems by the text of one column, read as a string, a number, a date or a
    ''' number embedded in text, and then applies the sort order. ListView1_ColumnClick builds a new
    ''' instance on every click.
    ''' </summary>
    Private Class SortComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' Index into SubItems. Index 0 is the item's own text, so column 0 sorts by group number
        ''' and column 1 by name.
        ''' </summary>
        Private m_ColumnIndex As Integer
        Private m_DataType As DataTypeEnum
        Private m_SortOrder As System.Windows.Forms.SortOrder

        '並び替えのデータ型
        Enum DataTypeEnum
            [String]
            Number
            [Date]
            StringIncludedNumber
        End Enum

        '--------------------------------------------------------------------
        '内容:SortComparerクラスのコンストラクタ
        '引数:ColumnIndex               並び替えの対象の列数
        '     DataType                  並び替えるデータのデータ型
        '     SortOrder                 並び替えの順序
        '--------------------------------------------------------------------
        Public Sub New( _
                    ByVal ColumnIndex As Integer, _
                    ByVal DataType As DataTypeEnum, _
                    Optional ByVal SortOrder As System.Windows.Forms.SortOrder _
                        = System.Windows.Forms.SortOrder.Ascending _
                )

            Me.m_ColumnIndex = ColumnIndex
            Me.m_DataType = DataType
            Me.m_SortOrder = SortOrder

        End Sub
        '--------------------------------------------------------------------
        '機能:ListViewの三項比較を行う
        '引数:x     比較するオブジェクト
        '     y     比較するもう一方のオブジェクト
        '戻値:x < y のとき負の数
        '     x = y のとき０
        '     x > y のとき正の数
        '--------------------------------------------------------------------
        Public Function Compare(ByVal x As Object, ByVal y As Object _
                                ) As Integer _
                                Implements System.Collections.IComparer.Compare

            'ListViewItemの取得
            Dim itemx As System.Windows.Forms.ListViewItem _
                            = DirectCast(x, System.Windows.Forms.ListViewItem)
            Dim itemy As System.Windows.Forms.ListViewItem _
                            = DirectCast(y, System.Windows.Forms.ListViewItem)

            '列の値の取得
            Dim strx As String = itemx.SubItems(Me.m_ColumnIndex).Text
            Dim stry As String = itemy.SubItems(Me.m_ColumnIndex).Text

            '比較結果
            Dim result As Integer

            '並び替えるデータのデータ型によって
            'どのように比較するか選択
            Select Case Me.m_DataType
                ' String.Compare is culture-aware text comparison, so the group-number column
                ' sorts as text: "10" comes before "9". This is the only type
                ' ListView1_ColumnClick uses.
                Case DataTypeEnum.String
                    '文字列として比較
                    result = String.Compare(strx, stry)

                ' Non-numeric text becomes 0, so it sorts together with a real 0 and before any
                ' positive value.
                Case DataTypeEnum.Number
                    '数値として比較
                    Dim decx As Decimal
                    Dim decy As Decimal

                    '取得する値が実数として比較できるかを調べ、
                    '比較できない場合は0とする
                    If Microsoft.VisualBasic.IsNumeric(strx) Then
                        decx = CDec(strx)
                    Else
                        decx = New Decimal()
                    End If

                    If Microsoft.VisualBasic.IsNumeric(stry) Then
                        decy = CDec(stry)
                    Else
                        decy = New Decimal()
                    End If

                    '比較
                    result = Decimal.Compare(decx, decy)

                ' Unparsable text becomes the OLE date zero, so it sorts before every parsable
                ' date later than that.
                Case DataTypeEnum.[Date]
                    '日付、時刻として比較

                    '取得する値が日付、時刻として比較できるかを調べ、
                    '比較できない場合は1899/12/30とする
                    Dim datex As DateTime
                    Dim datey As DateTime

                    If Microsoft.VisualBasic.IsDate(strx) Then
                        datex = CDate(strx)
                    Else
                        datex = DateTime.FromOADate(0)
                    End If

                    If Microsoft.VisualBasic.IsDate(stry) Then
                        datey = CDate(stry)
                    Else
                        datey = DateTime.FromOADate(0)
                    End If

                    '比較
                    result = DateTime.Compare(datex, datey)

                ' Strips the listed words and then parses what remains as an integer. For example,
                ' "3番目のアイテム" loses "目のアイテム" and then "番", leaving "3", so numx = 3. Text that
                ' still contains other characters counts as 0.
                Case DataTypeEnum.StringIncludedNumber
                    strx = Replace(strx, "これは", "")
                    strx = Replace(strx, "目のアイテム", "")
                    strx = Replace(strx, "番", "")
                    strx = Replace(strx, "行", "")
                    strx = Replace(strx, "第", "")
                    strx = Replace(strx, "つ", "")
                    stry = Replace(stry, "これは", "")
                    stry = Replace(stry, "目のアイテム", "")
                    stry = Replace(stry, "番", "")
                    stry = Replace(stry, "行", "")
                    stry = Replace(stry, "第", "")
                    stry = Replace(stry, "つ", "")

                    ' 取得する値に含まれる数字が比較できるかを調べ、
                    ' 比較できない場合は0とする
                    Dim numx As Integer
                    Dim numy As Integer

                    If IsNumeric(Replace(strx, "番目のアイテム", "")) Then
                        numx = CInt(Replace(strx, "番目のアイテム", ""))
                    Else
                        numx = 0
                    End If
                    If IsNumeric(Replace(stry, "番目のアイテム", "")) Then
                        numy = CInt(Replace(stry, "番目のアイテム", ""))
                    Else
                        numy = 0
                    End If

                    If numx < numy Then
                       result = -1
                    ElseIf numx > numy Then
                       result = 1
                    Else
                       result = 0
                    End If

            End Select

            'SortOrder.Ascending				    小さい順にソート
            'SortOrder.Descending				    大きい順にソート
            If Me.m_SortOrder = SortOrder.Ascending Then
                ' Ascending returns the raw result and Descending returns its negation. Any other
                ' order returns 0 for every pair, so all items compare as equal.
                Return result
            ElseIf Me.m_SortOrder = SortOrder.Descending Then
                Return (result * -1)
            Else
                Return 0
            End If

        End Function

    End Class

    ' 20140324 リストビューのカラムのクリックでソートを昇順/降順(2度で反転)
    Private intPrevSortColumn As Integer = -1

    ''' <summary>
    ''' Clicking the column that was sorted last flips ListView1.Sorting. Any other column starts
    ''' ascending and becomes the remembered column. intPrevSortColumn starts at -1, so the first
    ''' click always counts as a new column. Each click builds a fresh SortComparer from the column
    ''' and the resulting order.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '同じCloumnが選択され場合、順序を反対にする
        If Me.intPrevSortColumn = e.Column Then
            If Me.ListView1.Sorting = SortOrder.Ascending Then ' 現在のソート種別を調べる
                Me.ListView1.Sorting = SortOrder.Descending
            Else
                Me.ListView1.Sorting = SortOrder.Ascending
            End If
        Else
            '違うColumnならAscending
            Me.ListView1.Sorting = SortOrder.Ascending
            Me.intPrevSortColumn = e.Column
        End If

        '並び替えの設定
        Me.ListView1.ListViewItemSorter _
            = New SortComparer(e.Column, _
            SortComparer.DataTypeEnum.String _
            , Me.ListView1.Sorting)

        'ソート（Sortメソッドでも自動的に行われる）
        Me.ListView1.Sort()

    End Sub

    '-------------------------------------------------------------------------------
    ' 20171110 重複作成で必要なWndProc関数
    '-------------------------------------------------------------------------------
    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
     Protected Overrides Sub WndProc(ByRef m As Message)

        'ボタンクリック
        If m.Msg = &H112 AndAlso _
            (m.WParam.ToInt64 And &HFFF0) = &HF060 Then

            ' &H112 is WM_SYSCOMMAND and &HF060 is SC_CLOSE; the low four bits of WParam are
            ' masked off because Windows uses them internally. A close from the title bar or the
            ' system menu therefore goes through btn_back, which updates the opener's list first.
            ' Me.Close there sends WM_CLOSE rather than WM_SYSCOMMAND, so it does not come back
            ' here.
            Me.btn_back.PerformClick()

        Else
            ' Every other message keeps its default handling, so only the close command is
            ' intercepted.
            MyBase.WndProc(m)
        End If
    End Sub
End Class
