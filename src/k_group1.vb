''' <summary>
''' Shows every row of the t_グループ一覧 table as a checkable list and lets the user choose which groups
''' go back to the calling form. On load, rows whose group number matches an item already in the
''' caller's list are pre-checked. When the user leaves with the back button or the window's close
''' command, the caller's list is rebuilt from the checked rows. The caller is looked up twice: the
''' Owner's name picks the branch, and Opener is cast to K_syusei or K_shinki to match, so both must
''' be set and agree before the form is shown. Clicking a column header sorts the list through the
''' nested comparer.
''' </summary>
Public Class k_group1
    Inherits BaseForm

    ''' <summary>
    ''' Set by the caller before showing this form. If it is not the type that Owner.Name implies,
    ''' CType throws InvalidCastException.
    ''' </summary>
    Public Opener As Form

    ''' <summary>
    ''' Starts at -1, which matches no column, so the first header click always sorts ascending.
    ''' </summary>
    Private intPrevSortColumn As Integer = -1

    ''' <summary>
    ''' Fills the list from the table, then checks the rows that the caller already holds.
    ''' </summary>
    Private Sub g_list1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rs As DAO.Recordset
        Dim sql_st As String
        Dim i As Int16
        sql_st = ""
        sql_st = sql_st & "SELECT t_グループ一覧.* FROM t_グループ一覧;"
        rs = DB.OpenRecordset(sql_st)
        ' Items are only appended here, so i is always the index of the item just added, and its
        ' name can be attached as subitem 1.
        i = 0
        Do Until rs.EOF
            ' The group number becomes the item text in column 0 and the name becomes SubItems(1).
            ' btn_back_Click and the comparer read these positions.
            ListView1.Items.Add(rs.Fields("グループ番号").Value)
            ListView1.Items(i).SubItems.Add(rs.Fields("グループ名").Value)
            i += 1
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing

        Dim i2 As Int16
        Dim j2 As Int16
        ' Owner must be non-Nothing, for example by showing the form with ShowDialog(owner), or
        ' this throws NullReferenceException.
        Select Case Me.Owner.Name
            Case "K_syusei"
                Dim fobj_syusei As K_syusei = CType(Me.Opener, K_syusei)
                For i2 = 0 To fobj_syusei.ListView1.Items.Count - 1
                    For j2 = 0 To ListView1.Items.Count - 1
                        ' Rows are matched on the group number text only. Exit For stops at the
                        ' first match, so if a number appears twice here, only its first row is
                        ' checked.
                        If (fobj_syusei.ListView1.Items(i2).Text = ListView1.Items(j2).Text) Then
                            ListView1.Items(j2).Checked = True
                            Exit For
                        End If
                    Next j2
                Next i2
            Case Else
                Dim fobj_shinki As K_shinki = CType(Me.Opener, K_shinki)
                If fobj_shinki.ListView1.Items.Count = 0 Then

                Else
                    For i2 = 0 To fobj_shinki.ListView1.Items.Count - 1
                        For j2 = 0 To ListView1.Items.Count - 1
                            If (fobj_shinki.ListView1.Items(i2).Text = ListView1.Items(j2).Text) Then
                                ListView1.Items(j2).Checked = True
                                Exit For
                            End If
                        Next j2
                    Next i2
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the caller's list with the checked rows, in this list's current display order. If
    ''' nothing is checked, the caller's list is left empty.
    ''' </summary>
    Private Sub btn_back_Click(sender As Object, e As EventArgs) Handles btn_back.Click
        Dim k As Int16
        Select Case Me.Owner.Name
            Case "K_syusei"
                Dim fobj_syusei As K_syusei = CType(Me.Opener, K_syusei)
                fobj_syusei.ListView1.Items.Clear()
                ' Each row is added whole, so a sorted caller's list keeps each number with its name.
                For k = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(k).Checked = True Then
                        fobj_syusei.ListView1.Items.Add(New ListViewItem(New String() {ListView1.Items(k).Text, ListView1.Items(k).SubItems(1).Text}))
                    End If
                Next
            Case Else
                Dim fobj_shinki As K_shinki = CType(Me.Opener, K_shinki)
                fobj_shinki.ListView1.Items.Clear()
                For k = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(k).Checked = True Then
                        fobj_shinki.ListView1.Items.Add(New ListViewItem(New String() {ListView1.Items(k).Text, ListView1.Items(k).SubItems(1).Text}))
                    End If
                Next
        End Select
        ' WndProc routes the title-bar close here as well, so the copy-back always runs before the
        ' form closes.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens K_group0 modally, with this form as its Opener. This handler waits until that dialog
    ''' closes.
    ''' </summary>
    Private Sub btn_group_Click(sender As Object, e As EventArgs) Handles btn_group.Click
        Dim fobj As New K_group0
        fobj.Opener = Me
        fobj.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Clicking the same column again toggles the order. Clicking a new column resets it to
    ''' ascending. For example, column 1 gives ascending, column 1 again gives descending, and
    ''' column 0 then gives ascending.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        If intPrevSortColumn = e.Column Then
            If ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending Then
                ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
            Else
                ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            intPrevSortColumn = e.Column
        End If
        ' Every column is compared as text, so group numbers sort by character. For example, "10"
        ' comes before "9" in ascending order.
        ListView1.ListViewItemSorter = New k_group1.SortComparer(e.Column, k_group1.SortComparer.DataTypeEnum.String, ListView1.Sorting)
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' Orders ListViewItems by one column's text, interpreted as the chosen data type, and applies
    ''' the sort direction last.
    ''' </summary>
    Private Class SortComparer
        Implements System.Collections.IComparer

        Private m_ColumnIndex As Integer                    'ソート対象の列インデックス
        Private m_DataType As DataTypeEnum                  'ソートのデータタイプ
        Private m_SortOrder As System.Windows.Forms.SortOrder  'ソートの方向（昇順、降順）

        Public Sub New(ByVal ColumnIndex As Integer, ByVal DataType As DataTypeEnum, Optional ByVal SortOrder As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.Ascending)
            m_ColumnIndex = ColumnIndex
            m_DataType = DataType
            m_SortOrder = SortOrder
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' SubItems(0) is the item's own text, so column 0 compares group numbers.
            Dim SortValue1 As String = DirectCast(x, System.Windows.Forms.ListViewItem).SubItems(m_ColumnIndex).Text
            Dim SortValue2 As String = DirectCast(y, System.Windows.Forms.ListViewItem).SubItems(m_ColumnIndex).Text
            Dim ExecCompare As Integer

            Select Case m_DataType
                Case DataTypeEnum.String    '文字列として比較
                    ExecCompare = String.Compare(SortValue1, SortValue2)

                Case DataTypeEnum.Number    '数値として比較
                    Dim dec1, dec2 As Decimal
                    ' Values that are not numeric count as 0, so they sort together with real
                    ' zeros.
                    If IsNumeric(SortValue1) = True Then
                        dec1 = CDec(SortValue1)
                    Else
                        dec1 = 0
                    End If
                    If IsNumeric(SortValue2) = True Then
                        dec2 = CDec(SortValue2)
                    Else
                        dec2 = 0
                    End If
                    ExecCompare = Decimal.Compare(dec1, dec2)

                Case DataTypeEnum.Date      '日付として比較
                    Dim Date1, Date2 As Date
                    If IsDate(SortValue1) = True Then
                        Date1 = CDate(SortValue1)
                    Else
                        ' Values that are not dates become the OLE Automation base date, so they
                        ' group together at that point.
                        Date1 = DateTime.FromOADate(0)
                    End If
                    If IsDate(SortValue2) = True Then
                        Date2 = CDate(SortValue2)
                    Else
                        Date2 = DateTime.FromOADate(0)
                    End If
                    ExecCompare = Date.Compare(Date1, Date2)

                ' Removes fixed words so that only digits remain. For example, "第3行" loses 第 and 行
                ' and parses as 3. Anything still not numeric counts as 0.
                Case DataTypeEnum.StringIncludedNumber
                    'カラムに数字を含む文字列をいれておくこと
                    SortValue1 = Replace(SortValue1, "これは", "")
                    SortValue1 = Replace(SortValue1, "目のアイテム", "")
                    SortValue1 = Replace(SortValue1, "番", "")
                    SortValue1 = Replace(SortValue1, "行", "")
                    SortValue1 = Replace(SortValue1, "第", "")
                    SortValue1 = Replace(SortValue1, "つ", "")

                    SortValue2 = Replace(SortValue2, "これは", "")
                    SortValue2 = Replace(SortValue2, "目のアイテム", "")
                    SortValue2 = Replace(SortValue2, "番", "")
                    SortValue2 = Replace(SortValue2, "行", "")
                    SortValue2 = Replace(SortValue2, "第", "")
                    SortValue2 = Replace(SortValue2, "つ", "")

                    Dim int1, int2 As Integer
                    If IsNumeric(Replace(SortValue1, "番目のアイテム", "")) = True Then
                        int1 = CInt(Replace(SortValue1, "番目のアイテム", ""))
                    Else
                        int1 = 0
                    End If
                    If IsNumeric(Replace(SortValue2, "番目のアイテム", "")) = True Then
                        int2 = CInt(Replace(SortValue2, "番目のアイテム", ""))
                    Else
                        int2 = 0
                    End If
                    ' This is a plain three-way result, which avoids any overflow that subtracting
                    ' the two values could cause.
                    If int1 < int2 Then
                        ExecCompare = -1
                    ElseIf int1 > int2 Then
                        ExecCompare = 1
                    Else
                        ExecCompare = 0
                    End If
            End Select

            ' Descending flips the sign. SortOrder.None returns 0, so every pair counts as equal.
            If m_SortOrder = System.Windows.Forms.SortOrder.Ascending Then
                Return ExecCompare
            ElseIf m_SortOrder = System.Windows.Forms.SortOrder.Descending Then
                Return ExecCompare * -1
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Selects how Compare interprets the column text. The form always passes String.
        ''' </summary>
        Enum DataTypeEnum
            [String]
            Number
            [Date]
            StringIncludedNumber
        End Enum
    End Class

    ''' <summary>
    ''' Handles the title-bar close the same way as the back button.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060

        ' The low four bits of wParam are used by the system, so they are masked off before
        ' comparing with SC_CLOSE. This catch covers both the close box and the system menu's
        ' Close. The message is not passed on, so closing happens only through btn_back.
        ' btn_back's Me.Close does not send WM_SYSCOMMAND, so this does not loop.
        If m.Msg = WM_SYSCOMMAND AndAlso _
            (m.WParam.ToInt64() And &HFFF0) = SC_CLOSE Then
            ' close is clicked
            btn_back.PerformClick()

        Else
            ' All other messages keep their default handling.
            MyBase.WndProc(m)
        End If
    End Sub
End Class
