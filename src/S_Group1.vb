' Lets the user build a new group from the purchasers shown on the opening S_hyou form and save it
' through the DAO database object DB. Loading fills ListView1 with each distinct purchaser from
' the opener's gvList. The user names the group in tboxGroup and checks purchasers. The name is
' checked against t_グループ一覧 when the box loses focus and again on OK, which then inserts the group,
' reads its グループ番号 back by name, and writes one t_グループ登録リスト row per checked purchaser. Column
' clicks sort the list through the nested SortComparer.
Imports DAO

Public Class S_Group1

    ''' <summary>
    ''' Must be set to an S_hyou before the form is shown, because the Load handler casts it to that
    ''' type to read its gvList.
    ''' </summary>
    Public Opener As Form

    ''' <summary>
    ''' Index of the column last sorted; -1 means no column has been sorted yet, so the first click
    ''' on any column sorts ascending.
    ''' </summary>
    Dim intPrevSortColumn As Integer = -1

    Public Sub New()

        InitializeComponent()

        ' S_Group1_Load has no Handles clause, so it is wired to Load here, after
        ' InitializeComponent has created the controls.
        AddHandler Me.Load, AddressOf S_Group1_Load

    End Sub

    ''' <summary>
    ''' Lists the purchasers of the opener's sheet (S_hyou's gvList), each once: the item is the
    ''' 購入者番号 and its SubItem the 購入者名.
    ''' </summary>
    Private Sub S_Group1_Load(sender As System.Object, e As System.EventArgs)

        ' Purchaser numbers already listed, kept so repeats can be skipped.
        Dim mySeq As New List(Of String)

        With CType(Opener, S_hyou).gvList
            For i As Integer = 0 To .RowCount - 1
                ' Skips the grid's new-row placeholder, rows whose column 2 is empty, and numbers
                ' already added, so a purchaser on several rows appears once, named from the first
                ' such row.
                If .Rows(i).IsNewRow OrElse IsNothing(.Item(2, i).Value) OrElse mySeq.Contains(CStr(.Item(2, i).Value)) Then Continue For
                mySeq.Add(CStr(.Item(2, i).Value))
                ListView1.Items.Add(CStr(.Item(2, i).Value)).SubItems.Add(GetName(CStr(.Item(3, i).Value)))
            Next
        End With

    End Sub

    ''' <summary>
    ''' Checks all listed purchasers at once; nothing is stored until OK is clicked.
    ''' </summary>
    Private Sub btnCheck_Click(sender As System.Object, e As System.EventArgs) Handles btnCheck.Click

        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = True
        Next

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub tboxGroup_LostFocus(sender As System.Object, e As System.EventArgs) Handles tboxGroup.LostFocus

        ' An empty name is left for btnOK_Click to reject, so leaving the box blank does not query
        ' the table.
        If tboxGroup.Text = "" Then
            GoTo Step_1
        End If

        Dim rs As Recordset

        ' Scans every row of t_グループ一覧 for an exact match with the typed name.
        rs = DB.OpenRecordset("t_グループ一覧")

        Do Until rs.EOF
            If rs.Fields("グループ名").Value = tboxGroup.Text Then
                MsgBox("このグループ名は、既に登録してあります。" & Chr(13) & _
                       "名前を変更してください。", , "グループ名の重複")
                ' Clears the box so the duplicate cannot be submitted as typed; the recordset is
                ' closed before leaving early.
                tboxGroup.Clear()
                rs.Close()
                Exit Sub
            End If
            rs.MoveNext()
        Loop

        rs.Close()
        rs = Nothing

Step_1:
    End Sub

    ''' <summary>
    ''' Validates in order: a non-empty name, a name not yet in t_グループ一覧, at least one checked
    ''' purchaser; only then writes the group and its members.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Dim rs As Recordset

        If tboxGroup.Text = "" Then
            MsgBox("新規グループ名が入力されていません。" & Chr(13) & _
                   "処理を終了します。", , "新規グループ名の未入力")
            Exit Sub
        Else
            Dim SQL As String

            SQL = "t_グループ一覧"

            rs = DB.OpenRecordset(SQL)

            ' Repeats the duplicate check so the insert below never runs with a name already in
            ' the table; here the text is kept for the user to edit.
            Do Until rs.EOF
                If rs.Fields("グループ名").Value = tboxGroup.Text Then
                    MsgBox("このグループ名は、既に登録してあります。" & Chr(13) & _
                           "名前を変更してください。", , "グループ名の重複")
                    rs.Close()
                    Exit Sub
                End If
                rs.MoveNext()
            Loop

            rs.Close()
            rs = Nothing
        End If

        Dim i As Short
        ' Jumps to Step_2 at the first checked item; falling out of the loop means none is
        ' checked, so nothing is written to either table.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(i).Checked = True Then
                GoTo Step_2
            End If
        Next

        MsgBox("購入者が選択されていません。" & Chr(13) & _
               "処理を終了します。", , "購入者の未入力")
        Exit Sub

Step_2:
        ' Reached only after all three checks pass, so a rejected attempt leaves both tables
        ' untouched.
        rs = DB.OpenRecordset("t_グループ一覧")

        rs.AddNew()

        rs.Fields("グループ名").Value = tboxGroup.Text
        rs.Fields("旧グループ番号").Value = 0

        rs.Update()

        rs.Close()
        rs = Nothing

        Dim intGroupNo As Short

        ' グループ番号 is not assigned in this code, so the new row is found again by its name, which
        ' the checks above keep unique. Single quotes are doubled for the SQL literal, e.g. a'b
        ' becomes 'a''b'.
        rs = DB.OpenRecordset("SELECT t_グループ一覧.* FROM(t_グループ一覧) WHERE (((t_グループ一覧.グループ名)='" & Replace(tboxGroup.Text, "'", "''") & "'));")

        intGroupNo = rs.Fields("グループ番号").Value

        rs.Close()
        rs = Nothing

        rs = DB.OpenRecordset("t_グループ登録リスト")

        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(i).Checked = True Then
                rs.AddNew()
                ' SubItems(0) is the item's own text, the purchaser number added in the Load
                ' handler.
                rs.Fields("SEQ_購入者").Value = ListView1.Items.Item(i).SubItems(0).Text
                rs.Fields("グループ番号").Value = intGroupNo
                rs.Update()
            End If
        Next
        rs.Close()

        MsgBox("新規グループの登録が完了しました。" & Chr(13) & _
               "総括表に戻ります。", , "新規登録の完了")

        Me.Close()

    End Sub

    ''' <summary>
    ''' Clicking column 1 sorts it ascending, clicking it again gives descending, a third click
    ''' ascending again; clicking column 0 afterwards starts ascending on that column.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' If you click the column which is already sorted, Then toggles In descending order.
        If intPrevSortColumn = e.Column Then
            If ListView1.Sorting = SortOrder.Ascending Then
                ListView1.Sorting = SortOrder.Descending
            Else
                ' Sort ascendingly If the same column was clicked more than once.
                ListView1.Sorting = SortOrder.Ascending
            End If
        Else
            ' Save the sorted column.
            ListView1.Sorting = SortOrder.Ascending
            intPrevSortColumn = e.Column
        End If

        ' Sort the data of the specified column.
        ListView1.ListViewItemSorter = New SortComparer(e.Column, SortComparer.DataTypeEnum.String, ListView1.Sorting)

        ' Sort.
        ListView1.Sort()

    End Sub

    ''' <summary>
    ''' Compares two ListViewItems by the text of one subitem, read according to m_DataType, and
    ''' flips the sign for descending order; ListView1 uses it as its ListViewItemSorter.
    ''' </summary>
    Private Class SortComparer
        Implements System.Collections.IComparer

        '--------------------------------------------------------
        ' <summary> Constant value which sort data as a string. </summary>
        '--------------------------------------------------------
        Public Enum DataTypeEnum
            [String]
            Number
            [Date]
            StringIncludedNumber
        End Enum

        '--------------------------------------------------------
        ' <summary>The number of targer columns.</summary>
        '--------------------------------------------------------
        Private m_ColumnIndex As Integer

        '--------------------------------------------------------
        ' <summary>Sotring method.</summary>
        '--------------------------------------------------------
        Private m_DataType As DataTypeEnum

        '--------------------------------------------------------
        ' <summary>Sorting order.</summary>
        '--------------------------------------------------------
        Private m_SortOrder As SortOrder

        '--------------------------------------------------------
        ' <summary>Constructor.</summary>
        ' <param name="ColumnIndex">The number of targer columns.</param>
        ' <param name="DataType">The Sotring method.</param>
        ' <param name="SortOrder">Sorting order.
        ' <c>ListView.Sorting</c>
        ' </param>
        '--------------------------------------------------------
        Public Sub New(ColumnIndex As Integer, DataType As DataTypeEnum, Optional SortOrder As SortOrder = Windows.Forms.SortOrder.Ascending)
            m_ColumnIndex = ColumnIndex
            m_DataType = DataType
            m_SortOrder = SortOrder
        End Sub

        '--------------------------------------------------------
        ' <summary>Comparing data.</summary>
        '--------------------------------------------------------
        Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim stringX As String
            Dim stringY As String
            ' m_ColumnIndex must be a valid SubItems index for both items; index 0 is the item's
            ' own text.
            stringX = CType(x, ListViewItem).SubItems(m_ColumnIndex).Text

            stringY = CType(y, ListViewItem).SubItems(m_ColumnIndex).Text
            Dim Result As Integer
            Select Case m_DataType
                Case DataTypeEnum.String
                    ' Culture-sensitive comparison of the two texts; this is the mode
                    ' ListView1_ColumnClick always passes.
                    Result = String.Compare(stringX, stringY)
                Case DataTypeEnum.Number
                    Dim NumberX As Decimal
                    Dim NumberY As Decimal
                    ' Text that is not numeric counts as 0, so such items sort among zeros, e.g.
                    ' "abc" against "-1" gives 1.
                    If IsNumeric(stringX) Then
                        NumberX = stringX
                    Else
                        NumberX = 0
                    End If
                    If IsNumeric(stringY) Then
                        NumberY = stringY
                    Else
                        NumberY = 0
                    End If
                    Result = Decimal.Compare(NumberX, NumberY)
                Case DataTypeEnum.Date
                    Dim DateX As Date
                    Dim DateY As Date
                    ' Text that is not a date falls back to the OLE Automation date for 0, so such
                    ' items sort together before any later date.
                    If IsDate(stringX) Then
                        DateX = stringX
                    Else
                        DateX = Date.FromOADate(0)
                    End If
                    If IsDate(stringY) Then
                        DateY = stringY
                    Else
                        DateY = Date.FromOADate(0)
                    End If
                    Result = Date.Compare(DateX, DateY)

                Case DataTypeEnum.StringIncludedNumber
                    ' 文字列から数字の部分を取り出して比較
                    stringX = Replace(stringX, "これは", "")
                    stringX = Replace(stringX, "目のアイテム", "")
                    stringX = Replace(stringX, "番", "")
                    stringX = Replace(stringX, "行", "")
                    stringX = Replace(stringX, "第", "")
                    stringX = Replace(stringX, "つ", "")

                    stringY = Replace(stringY, "これは", "")
                    stringY = Replace(stringY, "目のアイテム", "")
                    stringY = Replace(stringY, "番", "")
                    stringY = Replace(stringY, "行", "")
                    stringY = Replace(stringY, "第", "")
                    stringY = Replace(stringY, "つ", "")

                    Dim NumberX As Integer
                    Dim NumberY As Integer

                    ' Remaining text that is not numeric counts as 0; numeric text is converted
                    ' implicitly to Integer.
                    If IsNumeric(Replace(stringX, "番目のアイテム", "")) Then
                        NumberX = Replace(stringX, "番目のアイテム", "")
                    Else
                        NumberX = 0
                    End If
                    If IsNumeric(Replace(stringY, "番目のアイテム", "")) Then
                        NumberY = Replace(stringY, "番目のアイテム", "")
                    Else
                        NumberY = 0
                    End If

                    If NumberX < NumberY Then
                        Result = -1
                    ElseIf NumberX > NumberY Then
                        Result = 1
                    Else
                        Result = 0
                    End If
            End Select

            ' Descending negates the result, e.g. 1 becomes -1; any other SortOrder reports every
            ' pair as equal.
            If m_SortOrder = SortOrder.Ascending Then
                Return Result
            ElseIf m_SortOrder = SortOrder.Descending Then
                Return (Result * -1)
            Else
                Return 0
            End If
        End Function

    End Class

End Class
