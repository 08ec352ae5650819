' Collects a new purchaser's name, kana, address, phone number and association name, checks the
' phone parts, then writes one t_購入者一覧 record plus one t_グループ登録リスト record per ListView1 item.
' After saving, or after the return button (also reached through the window's close box),
' Make_NewKounyuList refreshes the lists of whichever caller form the shared myForm value names
' and closes this form, or reopens K_List when none is named. KeyPress restricts what can be typed
' into each TxtDetail slot and Leave rechecks the lengths. A nested comparer sorts the group list
' by the clicked column, and a shared default instance lets other forms reach this one as
' DefInstance.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class K_shinki
	Inherits KokuA42System.BaseForm
    '購入者一覧入力画面

    Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click
        ' Slots of TxtDetail as written below: 1 name, 7 kana, 2 address, 3 area code, 5 middle
        ' part, 6 last part, 4 association name; only 1 to 3 are required here, while 5 and 6 are
        ' judged by the length rules that follow.
        Dim rs As DAO.Recordset
        Dim i As Short

        ''全ての入力項目を埋めたか確認
        Dim TxtLbl As Object
        ' Index 0 is an empty placeholder so that TxtLbl(i) matches TxtDetail(i) for i from 1 to
        ' 3.
        TxtLbl = New Object() {"", "氏名", "所在地", "電話番号"}

        For i = 1 To 3
            If TxtDetail(i).Text = "" Then
                MsgBox(TxtLbl(i) & "が入力されていません。" & vbLf & "購入者情報については氏名、所在地、電話番号は入力してください。", MsgBoxStyle.OkOnly, "入力エラー")
                TxtDetail(i).Focus()
                Exit Sub
            End If
        Next

        ''電話番号のフォーマットに合っているか確認
        If Len(TxtDetail(3).Text) = 1 Then
            MsgBox("市外局番が一桁の電話番号はありません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OkOnly, "電話番号入力エラー")
            TxtDetail(3).Focus()
            Exit Sub
        Else

            ''市外局番が2桁の時、市内番号+電話番号が八桁であることを確認
            If Len(TxtDetail(3).Text) = 2 Then
                ' Example: area code 03 with 1234 and 5678 passes; 03 with 123 and 5678 is refused
                ' and focus goes back to the area code box.
                If Len(TxtDetail(5).Text) <> 4 Or Len(TxtDetail(6).Text) <> 4 Then
                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            End If


            ''市外局番が3桁の時、市外番号+電話番号が九桁であることを確認
            If Len(TxtDetail(3).Text) = 3 Then
                ' These three codes need a four-four split like a two-digit code; any other
                ' three-digit code needs three then four digits.
                If TxtDetail(3).Text = "070" Or TxtDetail(3).Text = "080" Or TxtDetail(3).Text = "090" Then
                    If Len(TxtDetail(5).Text) <> 4 Or Len(TxtDetail(6).Text) <> 4 Then
                        MsgBox("電話番号の桁数があっておりません。" & vbLf & "携帯電話の場合は以下の例のように入力ください。" & vbLf & "例）XXX-YYYY-ZZZZ", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                        TxtDetail(3).Focus()
                        Exit Sub
                    End If
                Else
                    If Len(TxtDetail(5).Text) <> 3 Or Len(TxtDetail(6).Text) <> 4 Then
                        MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                        TxtDetail(3).Focus()
                        Exit Sub
                    End If
                End If
            End If

            ''市外局番が4桁の時、市内番号か電話番号のどちらかが3桁であることを確認
            If Len(TxtDetail(3).Text) = 4 Then
                ' The two codes listed here need a one-digit middle part and four last digits, as
                ' five-digit codes do; every other four-digit code needs two then four.
                If TxtDetail(3).Text = "0460" Or TxtDetail(3).Text = "0578" Then
                    If Len(TxtDetail(5).Text) <> 1 Or Len(TxtDetail(6).Text) <> 4 Then
                        MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                        TxtDetail(3).Focus()
                        Exit Sub
                    End If
                Else
                    If Len(TxtDetail(5).Text) <> 2 Or Len(TxtDetail(6).Text) <> 4 Then
                        MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                        TxtDetail(3).Focus()
                        Exit Sub
                    End If
                End If
            End If

            ''市外局番が5桁の時、市内番号が１桁であることを確認
            If Len(TxtDetail(3).Text) = 5 Then
                If Len(TxtDetail(5).Text) <> 1 Or Len(TxtDetail(6).Text) <> 4 Then
                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            End If

            ''市外局番が6桁の時、市内番号は空であることを確認
            If Len(TxtDetail(3).Text) = 6 Then
                ' With a six-digit code the middle box must stay empty; a code longer than six
                ' digits matches none of these branches and goes on without a length check.
                If Len(TxtDetail(5).Text) <> 0 Or Len(TxtDetail(6).Text) <> 4 Then
                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。" & vbLf & _
                            "市外局番６桁の場合は以下の例のように入力ください。" & vbLf & vbLf & _
                            "例) XXXXXX-ﾌﾞﾗﾝｸ-YYYY", MsgBoxStyle.OkOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            End If
        End If

        ''入力した内容でテーブルを次レコード追加します。

        ''登録したデータからシーケンシャル番号を取得し、購入者一覧テーブルへ登録して次レコード追加
        rs = DB.OpenRecordset("t_購入者一覧")
        ' AddNew starts a buffered new row; nothing is written until Update below.
        rs.AddNew()
        rs.Fields("氏名").Value = TxtDetail(1).Text
        rs.Fields("フリガナ").Value = TxtDetail(7).Text
        rs.Fields("所在地").Value = TxtDetail(2).Text

        ' Example: 012345 with last part 6789 is stored as 012345-6789 with no middle part, while
        ' 03, 1234 and 5678 become 03-1234-5678.
        If Len(TxtDetail(3).Text) = 6 Then
            rs.Fields("電話番号").Value = TxtDetail(3).Text & "-" & TxtDetail(6).Text
        Else
            rs.Fields("電話番号").Value = TxtDetail(3).Text & "-" & TxtDetail(5).Text & "-" & TxtDetail(6).Text
        End If

        rs.Fields("所属農林漁協等組合名").Value = TxtDetail(4).Text

        Dim K_num As Integer
        ' Read the AutoNumber before Update. DAO fills it at AddNew, and after Update the
        ' recordset returns to the record that was current before AddNew, so a later read would
        ' give another row's number.
        K_num = rs.Fields("SEQ_購入者").Value

        rs.Update()
        rs.Close()
        rs = Nothing

        '登録した購入者の番号 K_num で、グループ登録リストへ登録した数だけ追加します
        rs = DB.OpenRecordset("t_グループ登録リスト")

        Dim i2 As Short
        ' One group row per ListView1 item, each holding K_num and the item's text as the group
        ' number; with no items only the purchaser row is written.
        For i2 = 0 To (ListView1.Items.Count - 1)
            rs.AddNew()
            rs.Fields("SEQ_購入者").Value = K_num
            rs.Fields("グループ番号").Value = ListView1.Items(i2).Text
            rs.Update()
        Next

        rs.Close()
        rs = Nothing

        MsgBox("新規登録が完了しました。登録番号一覧画面へ戻ります", MsgBoxStyle.OkOnly, "新規登録完了")
        ' Refreshes the caller's lists so the new purchaser appears there, then closes this form.
        Make_NewKounyuList()

    End Sub

    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        Dim MsgColmn As MsgBoxResult

        ' Only Yes continues; Make_NewKounyuList then closes without saving, and this is also the
        ' path the close box takes through WndProc.
        MsgColmn = MsgBox("新規に入力されたデータもしくは修正されたデータがあった場合" & vbLf & "保存されませんがよろしいですか？" & vbLf & "保存する場合は作成ボタンをクリックしてください。", MsgBoxStyle.YesNo, "一括入力終了の確認")
        If MsgColmn = MsgBoxResult.No Then
            Exit Sub
        End If

        Make_NewKounyuList()

    End Sub

    ''' <summary>
    ''' Hands control back to the form named by the shared myForm, rebuilding that form's lists from
    ''' the database so they include any purchaser just added, then closes this form; when myForm
    ''' names neither known caller, K_List is shown instead.
    ''' </summary>
    Private Sub Make_NewKounyuList()
        Dim rs As DAO.Recordset
        Dim myStr As String
        Dim i As Short
        Dim strK_kana As String
        Dim strK_num As String

        If myForm = "S_hyou" Then

            ' Only the first column of this query is read, and it becomes the item list of grid
            ' column 2.
            rs = DB.OpenRecordset(GetKounyuSQL("0"))

            Dim myYosei As New List(Of String)
            Do While Not rs.EOF
                myYosei.Add(rs.Fields(0).Value)
                rs.MoveNext()
            Loop

            rs.Close()
            rs = Nothing

            rs = DB.OpenRecordset(GetKounyuSQL("1"))

            Dim myKounyuBrand As New List(Of String)

            Do While Not rs.EOF
                ' Purchaser entries are shown as field 1, three spaces, field 0, so a name with
                ' number 12 gives "Name   12"; the same format is used for the S_hyou2 combo and
                ' for the re-applied grid values.
                myKounyuBrand.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
                rs.MoveNext()
            Loop

            rs.Close()
            rs = Nothing

            With S_hyou.DefInstance.gvList
                DirectCast(.Columns(2), DataGridViewComboBoxColumn).DataSource = myYosei
                DirectCast(.Columns(3), DataGridViewComboBoxColumn).DataSource = myKounyuBrand

                ' Setting DataSource clears the column's cell values, so row i of the grid gets
                ' its value rebuilt from the i-th record of myTable; the grid needs at least as
                ' many rows as myTable has records, in the same order.
                rs = DB.OpenRecordset(myTable)

                i = 0

                Do While Not rs.EOF

                    'DataSource設定によって、初期化されただめ、再設定します
                    .Item(3, i).Value = rs.Fields(2).Value & "   " & rs.Fields(1).Value

                    rs.MoveNext()
                    i = i + 1
                Loop

                rs.Close()
                rs = Nothing
            End With

            With S_hyou.DefInstance.CmbGroup
                rs = DB.OpenRecordset("t_グループ一覧")
                .Items.Clear()
                ' A leading empty entry allows no group to be chosen.
                .Items.Add("")
                Do While Not rs.EOF
                    .Items.Add(rs.Fields(1).Value)
                    rs.MoveNext()
                Loop
            End With

            rs.Close()
            rs = Nothing

            ' Clearing myForm keeps a later call from routing back to S_hyou.
            myForm = ""

            Me.Close()

        ElseIf myForm = "S_hyou2" Then

            With S_hyou2.DefInstance

                ' The current selections are saved before the items are cleared and are set again
                ' after the lists are refilled.
                strK_kana = .CmbKounyu.SelectedItem
                .CmbKounyu.Items.Clear()

                myStr = ""
                myStr = myStr & "SELECT "
                myStr = myStr & "t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名, t_購入者一覧.所在地, "
                myStr = myStr & "t_購入者一覧.電話番号, t_購入者一覧.所属農林漁協等組合名, t_購入者一覧.フリガナ "
                myStr = myStr & "FROM t_購入者一覧 "
                ' Rows whose kana holds this marker text are left out, and the list is ordered by
                ' kana.
                myStr = myStr & "WHERE (((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
                myStr = myStr & "ORDER BY t_購入者一覧.フリガナ"
                myStr = myStr & ";"

                rs = DB.OpenRecordset(myStr)

                Do While Not rs.EOF
                    .CmbKounyu.Items.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
                    rs.MoveNext()
                Loop

                rs.Close()
                rs = Nothing

                rs = DB.OpenRecordset("t_グループ一覧")

                strK_num = .CmbGroup.SelectedItem
                .CmbGroup.Items.Clear()
                .CmbGroup.Items.Add("")

                Do While Not rs.EOF
                    .CmbGroup.Items.Add(rs.Fields(1).Value)
                    rs.MoveNext()
                Loop

                .CmbGroup.SelectedItem = strK_num
                ' The purchaser is restored after the group, whose change lists that group's purchasers.
                .CmbKounyu.SelectedItem = strK_kana

                rs.Close()
                rs = Nothing
            End With

            myForm = Nothing
            strK_kana = Nothing
            strK_num = Nothing

            Me.Close()

        Else
            ' No caller named: close and reopen the purchaser list form.
            Me.Close()
            K_List.DefInstance.Show()
        End If

    End Sub

    Private Sub K_shinki_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any error while clearing, such as a missing index in the control array, is ignored so
        ' loading continues; normal error handling resumes afterwards.
        On Error Resume Next

        'フォーム自動生成のバグ対策として、文字列を空にします
        Dim i As Short
        For i = 1 To TxtDetail.UBound
            TxtDetail(i).Text = ""
        Next i

        On Error GoTo 0
    End Sub

    Private Sub Txtdetail_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDetail.KeyPress
        ' TxtDetail is a control array; GetIndex tells which slot raised the event so one handler
        ' serves all of them.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = TxtDetail.GetIndex(eventSender)
        Select Case Index
            ' Area code, middle and last phone parts accept digits only; 8 (backspace) and 13
            ' (Enter) pass, and any other key is turned into 0 and swallowed at the end.
            Case 3, 5, 6
                If KeyAscii <> 8 And KeyAscii <> 13 Then  '↓大事なコード
                    If InStr("0123456789", Chr(KeyAscii)) = 0 Then
                        KeyAscii = 0
                    End If
                End If
        End Select

        Dim TxtLen As Integer
        Select Case Index
            Case 1, 2, 4, 7
                If KeyAscii <> 8 And KeyAscii <> 13 Then
                    '入力済文字数＋n が扱えるバイト数内なら処理を継続するように変更ｂｙ2006-09-08
                    TxtLen = VBStrings.LenB(TxtDetail(Index).Text)
                    Select Case True
                        Case Index = 1 '氏名
                            If TxtLen > 82 Then KeyAscii = 0 '入力済文字数(n) ＞ 84 なら入力不可にする
                        Case Index = 2 '所在地
                            If TxtLen > 86 Then KeyAscii = 0 '入力済文字数(n) ＞ 88 なら入力不可にする
                        Case Index = 7 'フリガナ
                            If TxtLen > 55 Then KeyAscii = 0 '入力済文字数(n) ＞ 55 なら入力不可にする
                        Case Else
                            If TxtLen > 34 Then KeyAscii = 0 '入力済文字数(n) ＞ 36 なら入力不可にする
                    End Select
                End If
        End Select

        ' Enter moves focus to the next control in tab order and is consumed instead of being
        ' inserted.
        If eventArgs.KeyChar = Chr(13) Then
            Me.SelectNextControl(CType(eventSender, System.Windows.Forms.Control), True, True, True, True)
            eventArgs.Handled = True
        End If

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub TxtDetail_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDetail.Leave
        ' Leave repeats the length limits with a message, since text can arrive without key
        ' presses; focus is sent back but the text is kept as it is.
        Dim Index As Short = TxtDetail.GetIndex(eventSender)
        Dim ByteLen As Integer
        Select Case Index
            Case 1
                ByteLen = VBStrings.LenB(TxtDetail(1).Text)
                ' 42 * 2 is 84 units, so 42 full-width characters or 84 half-width ones fit.
                If ByteLen > 42 * 2 Then
                    MsgBox("制限文字数を超えています。" & vbLf & "全角４２文字以内で入力してください。", MsgBoxStyle.OkOnly, "文字数オーバー")
                    TxtDetail(1).Focus()
                Else

                End If
            Case 2
                ByteLen = VBStrings.LenB(TxtDetail(2).Text)
                If ByteLen > 44 * 2 Then
                    MsgBox("制限文字数を超えています。" & vbLf & "全角４４文字以内で入力してください。", MsgBoxStyle.OkOnly, "文字数オーバー")
                    TxtDetail(2).Focus()
                Else

                End If
            Case 4
                ByteLen = VBStrings.LenB(TxtDetail(4).Text)
                If ByteLen > 18 * 2 Then
                    MsgBox("制限文字数を超えています。" & vbLf & "全角１８文字以内で入力してください。", MsgBoxStyle.OkOnly, "文字数オーバー")
                    TxtDetail(4).Focus()
                Else

                End If
            Case 7
                ByteLen = VBStrings.LenB(TxtDetail(7).Text)
                ' If the byte length differs from the character count, at least one character took
                ' more than one byte and is treated as full-width; three half-width kana give 3
                ' and 3 and pass.
                If ByteLen <> Len(TxtDetail(7).Text) Then
                    MsgBox("全角の文字が含まれています。" & vbLf & "フリガナは全て半角文字で入力してください。", MsgBoxStyle.OkOnly, "文字型エラー")
                    TxtDetail(7).Focus()
                Else
                    If ByteLen > 55 Then
                        MsgBox("制限文字数を超えています。" & vbLf & "半角５５文字以内で入力してください。", MsgBoxStyle.OkOnly, "文字数オーバー")
                        TxtDetail(7).Focus()
                    Else

                    End If
                End If
            Case Else
        End Select
    End Sub

    Private Sub btn_group_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_group.Click
        ' k_group1 is shown modally with this form as Opener, so this handler resumes only after
        ' that dialog closes.
        Dim fg As New k_group1
        fg.Opener = Me
        fg.ShowDialog(Me)
    End Sub

    '前回クリックされた列番号 
    Private intPrevSortColumn As Integer = -1

    ''' <summary>
    ''' Clicking the same column again flips the order, and a new column starts ascending; -1 in
    ''' intPrevSortColumn means no column has been clicked yet. Every column is compared as text.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        If intPrevSortColumn = e.Column Then
            '同じ列がクリックされたとき、並べ替えを反転する
            If ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending Then
                ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
            Else
                ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            '別の列がクリックされたとき、
            '前回クリックされた列番号を覚えておいて、昇順に並べ替える
            ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            intPrevSortColumn = e.Column
        End If

        'ListViewItemSorterを指定して、並べ替える 
        ListView1.ListViewItemSorter = _
            New SortComparer(e.Column, SortComparer.DataTypeEnum.String, ListView1.Sorting)
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' Compares two ListViewItems by the text of one sub-item, interpreted according to
    ''' DataTypeEnum, and flips the sign for descending order.
    ''' </summary>
    Private Class SortComparer
        Implements System.Collections.IComparer

        Public Enum DataTypeEnum
            [String]
            Number
            [Date]
            StringIncludedNumber
        End Enum

        Private m_ColumnIndex As Integer
        Private m_DataType As DataTypeEnum
        Private m_SortOrder As System.Windows.Forms.SortOrder

        Public Sub New(ByVal ColumnIndex As Integer, ByVal DataType As DataTypeEnum, Optional ByVal SortOrder As System.Windows.Forms.SortOrder = Windows.Forms.SortOrder.Ascending)
            m_ColumnIndex = ColumnIndex
            m_DataType = DataType
            m_SortOrder = SortOrder
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' The column index must exist in the SubItems of both items.
            Dim xText As String = CType(x, System.Windows.Forms.ListViewItem).SubItems(m_ColumnIndex).Text
            Dim yText As String = CType(y, System.Windows.Forms.ListViewItem).SubItems(m_ColumnIndex).Text

            Dim res As Integer
            Select Case m_DataType
                Case DataTypeEnum.String
                    '文字列として比較する
                    res = String.Compare(xText, yText)

                Case DataTypeEnum.Number
                    '数値に変換できる場合は、数値として比較する 
                    Dim xInt As Decimal
                    ' Text that is not numeric counts as 0, so it sorts together with real zeros.
                    If IsNumeric(xText) Then
                        xInt = CType(xText, Decimal)
                    Else
                        xInt = 0
                    End If
                    Dim yInt As Decimal
                    If IsNumeric(yText) Then
                        yInt = CType(yText, Decimal)
                    Else
                        yInt = 0
                    End If

                    res = Decimal.Compare(xInt, yInt)

                Case DataTypeEnum.Date
                    '日付に変換できる場合は、日付として比較する 
                    Dim xDate As Date
                    If IsDate(xText) Then
                        xDate = CType(xText, Date)
                    Else
                        ' Unparsable text becomes the OLE Automation base date, so it sorts before
                        ' later dates.
                        xDate = Date.FromOADate(0)
                    End If
                    Dim yDate As Date
                    If IsDate(yText) Then
                        yDate = CType(yText, Date)
                    Else
                        yDate = Date.FromOADate(0)
                    End If

                    res = Date.Compare(xDate, yDate)

                Case DataTypeEnum.StringIncludedNumber
                    '日本語部分を取り除く
                    xText = Replace(xText, "これは", "")
                    xText = Replace(xText, "目のアイテム", "")
                    xText = Replace(xText, "番", "")
                    xText = Replace(xText, "行", "")
                    xText = Replace(xText, "第", "")
                    xText = Replace(xText, "つ", "")
                    yText = Replace(yText, "これは", "")
                    yText = Replace(yText, "目のアイテム", "")
                    yText = Replace(yText, "番", "")
                    yText = Replace(yText, "行", "")
                    yText = Replace(yText, "第", "")
                    yText = Replace(yText, "つ", "")
                    '数値に変換できる場合は、数値として比較する 
                    Dim xInt As Integer
                    If IsNumeric(Replace(xText, "番目のアイテム", "")) Then
                        xInt = CType(Replace(xText, "番目のアイテム", ""), Integer)
                    Else
                        xInt = 0
                    End If
                    Dim yInt As Integer
                    If IsNumeric(Replace(yText, "番目のアイテム", "")) Then
                        yInt = CType(Replace(yText, "番目のアイテム", ""), Integer)
                    Else
                        yInt = 0
                    End If
                    If xInt < yInt Then
                        res = -1
                    ElseIf xInt > yInt Then
                        res = 1
                    Else
                        res = 0
                    End If

            End Select

            ' With SortOrder.None every pair compares equal, leaving the order to the sort itself.
            If m_SortOrder = Windows.Forms.SortOrder.Ascending Then
                Return res
            ElseIf m_SortOrder = Windows.Forms.SortOrder.Descending Then
                Return res * -1
            Else
                Return 0
            End If
        End Function
    End Class

    '閉じるボタン制御

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The low four bits of WParam are masked off before comparing with SC_CLOSE; the close
        ' request becomes a click on the return button and is not passed to the base, so the
        ' window closes only if the user confirms there.
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060
        If m.Msg = WM_SYSCOMMAND AndAlso _
            (m.WParam.ToInt64() And &HFFF0) = SC_CLOSE Then
            'Closeイベントをキャンセルする
            cmdReturn.PerformClick()
            Return
        End If
        MyBase.WndProc(m)
    End Sub
#Region "Windows フォーム デザイナによって生成されたコード"
    Public Sub New()
        MyBase.New()
        ' The first instance registers itself as the default when DefInstance is creating it, or
        ' when this form's type declares the entry point; any error from that check is ignored.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームの場合は、最初に作成されたインスタンスが既定のインスタンスになります。
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If

        Me.InitializeComponent()

    End Sub

    'Visual Basic 6.0 のフォーム定義モデルはフォームのデフォルトのインスタンスをサポートします。
    'このフォームのデフォルトのインスタンスは隠しモジュール変数に保持されます。
    'このインスタンスをグローバルにアクセスするには Visual Basic の既定のインスタンスの名前(K_shinki.DefInstance)を使用してください。
    'それは自動生成のフォーム定義メソッドのコードを保護します。
    Private Shared m_vb6FormDefInstance As K_shinki
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As K_shinki
        Get
            ' A closed and disposed default instance is replaced by a new one; the flag tells the
            ' constructor to register itself.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New K_shinki()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As K_shinki)
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region

End Class
