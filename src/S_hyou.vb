Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' 総括表の作成: one dealer's summary sheet for a month, a row for each purchase. The sheet is a
''' ts_ table listed in t_総括表一覧; S_hyou2 fills it one purchaser at a time.
''' </summary>
Partial Friend Class S_hyou
    Inherits BaseForm

    Private Shared m_vb6FormDefInstance As S_hyou
    ''' <summary>
    ''' Set only while DefInstance runs New, so the constructor registers that instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' An instance made with New elsewhere becomes the default only when none exists and this class
    ''' holds the entry point. Errors while reading the entry point are swallowed.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームの場合は最初のインスタンスを既定インスタンスにする
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns the single shared screen, building a new one when there is none or the last was
    ''' closed and disposed. Assigning to DefInstance inside Get sets the result.
    ''' </summary>
    Public Shared Property DefInstance() As S_hyou
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New S_hyou()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As S_hyou)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub S_hyou_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rs As DAO.Recordset

        ' Only dealers whose 新旧フラグ is False can be chosen.
        rs = DB.OpenRecordset("SELECT t_登録番号一覧.登録番号, t_登録番号一覧.名称 FROM t_登録番号一覧 WHERE (((t_登録番号一覧.新旧フラグ)=False));")
        Do While Not rs.EOF
            ' Items are 名称, three spaces, then 登録番号, as GetName and GetSEQ read them.
            CmbTouroku.Items.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing

        ' The group list starts with a blank entry, which stands for all purchasers.
        Make_CmbGroup()

        ' The year and month start at the current month and can then be changed before 開く.
        NudYear.Value = Today.Year
        NudMonth.Value = Today.Month

        With gvList
            ' Column 0 is a read-only row number, column 1 the day as an integer, columns 2 and 3
            ' the purchaser by number and by name, and column 4 the quantity.
            .Columns.Add("col1", "SEQ")
            .Columns.Add("col2", "日付")
            ' K_shinki sets the DataSource of columns 2 and 3 when it adds a purchaser.
            .Columns.Add(New DataGridViewComboBoxColumn With {.Name = "col3", .HeaderText = "購入者番号"})
            .Columns.Add(New DataGridViewComboBoxColumn With {.Name = "col4", .HeaderText = "購入者"})
            .Columns.Add("col5", "購入数量（㍑）")
            .Columns(0).Width = 40
            .Columns(1).Width = 50
            .Columns(2).Width = 90
            .Columns(3).Width = 250
            .Columns(4).Width = 110

            ' The SEQ cell cannot be edited. CellValidating rewrites it from the row's position.
            .Columns(0).ReadOnly = True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Typed text that will not parse as an Integer raises DataError, which
            ' gvList_DataError cancels.
            .Columns(1).ValueType = GetType(Integer)
            .Columns(4).ValueType = GetType(Integer)
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    ''' <summary>
    ''' Opens the chosen dealer's sheet for the month: its row in t_総括表一覧 is found, or added
    ''' with its table.
    ''' </summary>
    Private Sub CmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpen.Click
        Dim rs As DAO.Recordset
        Dim ii As Short

        ' With nothing chosen, none of the shared sheet values below change.
        If CmbTouroku.Text = "" Then
            MsgBox("事業所を選択してください。", MsgBoxStyle.OkOnly, "未入力データの確認")
            Exit Sub
        End If

        ' These values describe the open sheet. CmdSave and Make_gvList use myTable, and CmdMeisai
        ' uses myTable and myMeisai.
        myTouroku = GetSEQ(CmbTouroku.Text)
        myJigyousyo = GetName(CmbTouroku.Text)
        myYear = NudYear.Value
        myMonth = NudMonth.Value
        myNewOldFlag = False
        ' It is cleared so that an empty value after the scan means no list row matched.
        myTable = ""

        rs = DB.OpenRecordset("t_総括表一覧")
        ' The whole of t_総括表一覧 is scanned; the first row with the same year, month, number and
        ' flag wins.
        Do While Not rs.EOF
            If rs.Fields("作成年").Value = myYear And rs.Fields("作成月").Value = myMonth And rs.Fields("登録番号").Value = myTouroku And rs.Fields("新旧フラグ").Value = myNewOldFlag Then
                myTable = rs.Fields("テーブル名").Value
                myMeisai = rs.Fields("明細").Value
                Exit Do
            End If
            rs.MoveNext()
        Loop

        If myTable = "" Then
            ' Named as S_Meisai2 names a detail sheet, without its number: ts_202404_ and 登録番号.
            myTable = "ts_" & VB6.Format(myYear, "00") & VB6.Format(myMonth, "00") & "_" & myTouroku
            ' A new sheet has no detail sheets, so 明細 starts at 0.
            myMeisai = 0
            rs.AddNew()
            rs.Fields("作成年").Value = myYear
            rs.Fields("作成月").Value = myMonth
            rs.Fields("登録番号").Value = myTouroku
            rs.Fields("テーブル名").Value = myTable
            rs.Fields("明細").Value = myMeisai
            rs.Fields("新旧フラグ").Value = myNewOldFlag
            ' The list row is written before the table itself is created.
            rs.Update()

            '同じ名前の表が削除されずに残っている場合は、元の表を削除する。
            For ii = 0 To DB.TableDefs.Count - 1
                If DB.TableDefs(ii).Name = myTable Then
                    DB.TableDefs.Delete(myTable)
                    ' Delete shrinks TableDefs, so the loop must stop rather than go on indexing
                    ' past the new end.
                    Exit For
                End If
            Next ii
            ' Make_gvList reads fields by position (0 日付, 1 SEQ_購入者, 2 氏名, 6 購入数量), so the order
            ' of these Append calls must not change.
            Dim newtable As DAO.TableDef = DB.CreateTableDef(myTable)
            newtable.Fields.Append(newtable.CreateField("日付", DAO.DataTypeEnum.dbInteger))
            newtable.Fields.Append(newtable.CreateField("SEQ_購入者", DAO.DataTypeEnum.dbLong))
            newtable.Fields.Append(newtable.CreateField("氏名", DAO.DataTypeEnum.dbText, 255))
            newtable.Fields.Append(newtable.CreateField("所在地", DAO.DataTypeEnum.dbText, 255))
            newtable.Fields.Append(newtable.CreateField("電話番号", DAO.DataTypeEnum.dbText, 20))
            newtable.Fields.Append(newtable.CreateField("所属農林漁協等組合名", DAO.DataTypeEnum.dbText, 255))
            newtable.Fields.Append(newtable.CreateField("購入数量", DAO.DataTypeEnum.dbLong))
            DB.TableDefs.Append(newtable)
        End If
        rs.Close()
        rs = Nothing

        ' S_hyou2 checks the days against these.
        LblYear.Text = myYear Mod 100
        LblMonth.Text = myMonth
        ' These buttons and the grid all work on myTable, so they are unlocked only once a sheet
        ' is open.
        CmdSave.Enabled = True
        CmdIkkatsu.Enabled = True
        CmdSinki.Enabled = True
        CmdGroup.Enabled = True
        CmdMeisai.Enabled = True
        CmdPrint.Enabled = True
        gvList.Enabled = True

        Make_gvList()
    End Sub

    ''' <summary>Fills the purchaser lists of columns 2 and 3, then the rows of myTable in order.</summary>
    Private Sub Make_gvList()
        Dim rs As DAO.Recordset
        Dim r As Integer
        Dim myYosei As New List(Of String)
        Dim myKounyuBrand As New List(Of String)

        ' The first field of the "0" query fills the number list. The second and first fields of
        ' the "1" query make "name   number" items.
        rs = DB.OpenRecordset(GetKounyuSQL("0"))
        Do While Not rs.EOF
            myYosei.Add(rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()

        rs = DB.OpenRecordset(GetKounyuSQL("1"))
        Do While Not rs.EOF
            myKounyuBrand.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()

        With gvList
            ' Old rows are removed first, and the grid is then rebuilt wholly from myTable.
            .Rows.Clear()
            DirectCast(.Columns(2), DataGridViewComboBoxColumn).DataSource = myYosei
            DirectCast(.Columns(3), DataGridViewComboBoxColumn).DataSource = myKounyuBrand

            rs = DB.OpenRecordset(myTable)
            Do While Not rs.EOF
                r = .Rows.Add()
                ' SEQ is the row's position plus one: the first stored row shows 1.
                .Item(0, r).Value = r + 1
                .Item(1, r).Value = rs.Fields(0).Value
                ' The number list holds strings, so the value is converted to a string to match
                ' one of its items.
                .Item(2, r).Value = CStr(rs.Fields(1).Value)
                ' This builds the same "name   number" form as the list items, using the 氏名 stored
                ' in the sheet.
                .Item(3, r).Value = rs.Fields(2).Value & "   " & rs.Fields(1).Value
                ' Field 6 is 購入数量, the seventh field appended in CmdOpen.
                .Item(4, r).Value = rs.Fields(6).Value
                rs.MoveNext()
            Loop
            rs.Close()
            rs = Nothing
        End With
    End Sub

    Private Sub gvList_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles gvList.CellBeginEdit
        ' Mono gives a column's new DataSource only to the cells made after it: the cell takes
        ' its column's present list.
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
            ' The cell takes whichever list Make_gvList or CmbGroup set last.
            DirectCast(gvList.Item(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell).DataSource = DirectCast(gvList.Columns(e.ColumnIndex), DataGridViewComboBoxColumn).DataSource
        End If
    End Sub

    Private Sub gvList_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles gvList.CellValidating
        With gvList
            ' The SEQ column of the row always matches its position.
            If IsNothing(.Item(0, e.RowIndex).Value) OrElse CInt(.Item(0, e.RowIndex).Value) <> e.RowIndex + 1 Then
                ' A row typed into at the bottom is numbered here; the fourth row gets 4.
                .Item(0, e.RowIndex).Value = e.RowIndex + 1
            End If

            ' A purchaser chosen by number or by name sets the other column. The choice is still
            ' the cell's FormattedValue here, and a new row's values read as empty until it ends.
            If e.ColumnIndex = 2 Then
                ' Each item whose number part, as GetSEQ reads it, equals the chosen number is
                ' copied into column 3. If several match, the last one stays.
                For Each myItem As String In DirectCast(.Columns(3), DataGridViewComboBoxColumn).DataSource
                    If GetSEQ(myItem) = e.FormattedValue Then .Item(3, e.RowIndex).Value = myItem
                Next
            ElseIf e.ColumnIndex = 3 AndAlso e.FormattedValue <> "" Then
                ' A blank name leaves the number column as it was.
                .Item(2, e.RowIndex).Value = GetSEQ(e.FormattedValue)
            End If
        End With
    End Sub

    Private Sub gvList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles gvList.DataError
        ' Cancelling suppresses the grid's default error dialog, for example for text in an
        ' Integer column or a value that is not in a combo list.
        e.Cancel = True
    End Sub

    ''' <summary>Narrows both purchaser lists to a group; the blank entry lists every purchaser.</summary>
    Private Sub CmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbGroup.SelectedIndexChanged
        Dim CBGroup As String
        Dim rs As DAO.Recordset
        Dim qd As DAO.QueryDef
        Dim myYosei As New List(Of String)
        Dim myKounyuBrand As New List(Of String)

        ' The blank first entry gives "", which selects every purchaser.
        CBGroup = CmbGroup.SelectedItem

        If CBGroup = "" Then
            rs = DB.OpenRecordset(GetKounyuSQL("0"))
        Else
            ' The group name is passed as a parameter, and rows marked as restored deletions are
            ' left out.
            qd = DB.CreateQueryDef("", "PARAMETERS pGroup Text; SELECT t_購入者一覧.* " &
                "FROM (t_グループ登録リスト INNER JOIN t_購入者一覧 ON t_グループ登録リスト.SEQ_購入者 = t_購入者一覧.SEQ_購入者) " &
                "INNER JOIN t_グループ一覧 ON t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 " &
                "WHERE (((t_グループ一覧.グループ名)=[pGroup]) and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) " &
                "ORDER BY t_購入者一覧.SEQ_購入者;")
            qd.Parameters("pGroup").Value = CBGroup
            rs = qd.OpenRecordset()
        End If

        ' Both lists come from the same pass, so the number list and the name list stay in the
        ' same order.
        Do While Not rs.EOF
            myYosei.Add(rs.Fields(0).Value)
            myKounyuBrand.Add(rs.Fields(1).Value & "   " & rs.Fields(0).Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing

        ' Only the column lists change. Existing cells pick up the new list when they are edited,
        ' through CellBeginEdit.
        DirectCast(gvList.Columns(2), DataGridViewComboBoxColumn).DataSource = myYosei
        DirectCast(gvList.Columns(3), DataGridViewComboBoxColumn).DataSource = myKounyuBrand
    End Sub

    ''' <summary>
    ''' Writes the grid into myTable in place of its rows, with the checks of S_hyou2's 作成.
    ''' 氏名, 所在地, 電話番号 and 所属農林漁協等組合名 come from t_購入者一覧.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click

        If MsgBox("データを保存しますか", MsgBoxStyle.YesNo, "入力データの保存の確認") = MsgBoxResult.No Then
            Exit Sub
        End If

        With gvList
            Dim i, j As Short
            Dim rs As DAO.Recordset
            Dim rsK As DAO.Recordset
            Dim qd As DAO.QueryDef

            ' When the only row is the grid's new-entry row, there is nothing to save; its 日付 cell
            ' is selected.
            If .Rows(0).IsNewRow Then
                MsgBox("データがありません。", MsgBoxStyle.OkOnly, "未入力データの確認")
                .Item(1, 0).Selected = True
                Exit Sub
            End If
            For i = 0 To .RowCount - 1
                If .Rows(i).IsNewRow Then
                    Continue For
                End If

                ' A row with both 日付 and 購入数量 empty is skipped in both passes, so it is neither
                ' checked nor saved.
                If IsNothing(.Item(1, i).Value) And IsNothing(.Item(4, i).Value) Then
                    Continue For
                End If

                ' Otherwise every cell from 日付 to 購入数量 must be filled. A row with a day and a
                ' quantity but no purchaser stops at column 2.
                For j = 1 To .ColumnCount - 1
                    If IsNothing(.Item(j, i).Value) Then
                        MsgBox("未入力の個所があります。" + vbLf + "入力をしてください。", MsgBoxStyle.OkOnly, "未入力データの確認")
                        .Item(j, i).Selected = True
                        Exit Sub
                    End If
                Next

                If IsNumeric(.Item(1, i).Value) = False Then
                    MsgBox("日付の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                    .Item(1, i).Selected = True
                    Exit Sub
                End If

                If IsNumeric(.Item(4, i).Value) = False Then
                    MsgBox("購入数量の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                    .Item(4, i).Selected = True
                    Exit Sub
                End If

                ' A quantity of 12.5 gives 12.5 from CDbl but 12 from CInt, so it is rejected; 12
                ' passes.
                If CDbl(.Item(4, i).Value) <> CInt(.Item(4, i).Value) Then
                    MsgBox("購入数量は整数で入力してください。", MsgBoxStyle.OkOnly, "購入数量エラー")
                    .Item(4, i).Selected = True
                    Exit Sub
                End If
            Next

            ' All checks run before any write, so a rejected grid leaves myTable untouched. Only
            ' then are the old rows deleted, one at a time.
            rs = DB.OpenRecordset(myTable)
            While Not rs.EOF
                rs.Delete()
                rs.MoveNext()
            End While

            ' One query is built once and reused for each row, with a new pSeq each time.
            qd = DB.CreateQueryDef("", "PARAMETERS pSeq Long; SELECT t_購入者一覧.氏名, t_購入者一覧.所在地, " &
                "t_購入者一覧.電話番号, t_購入者一覧.所属農林漁協等組合名 FROM t_購入者一覧 WHERE t_購入者一覧.SEQ_購入者=[pSeq];")
            For i = 0 To .RowCount - 1
                If .Rows(i).IsNewRow Then
                    Continue For
                End If

                If IsNothing(.Item(1, i).Value) AndAlso IsNothing(.Item(4, i).Value) Then
                    Continue For
                End If

                ' The number in column 2 picks the t_購入者一覧 row. The saved 氏名 and the other details
                ' come from that row, not from column 3.
                qd.Parameters("pSeq").Value = .Item(2, i).Value
                rsK = qd.OpenRecordset()
                rs.AddNew()
                rs.Fields("日付").Value = .Item(1, i).Value
                rs.Fields("SEQ_購入者").Value = .Item(2, i).Value
                rs.Fields("氏名").Value = rsK.Fields("氏名").Value
                rs.Fields("所在地").Value = rsK.Fields("所在地").Value
                rs.Fields("電話番号").Value = rsK.Fields("電話番号").Value
                rs.Fields("所属農林漁協等組合名").Value = rsK.Fields("所属農林漁協等組合名").Value
                rs.Fields("購入数量").Value = .Item(4, i).Value
                rs.Update()
                ' Each row's lookup recordset is closed before the next row is handled.
                rsK.Close()
            Next

            rs.Close()
            rs = Nothing
        End With
        MsgBox("データを保存しました。", MsgBoxStyle.OkOnly, "データの保存の確認")

    End Sub

    Private Sub CmdIkkatsu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdIkkatsu.Click
        ' S_hyou2 reads LblYear and LblMonth from this form as it loads, and shows it again.
        S_hyou2.DefInstance.Show()
        ' Hiding rather than closing keeps this form and its sheet state. VisibleChanged reloads
        ' the rows on return.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' LblYear stays empty until a sheet is opened, so showing the form earlier never reads
    ''' myTable. A Hide also arrives here, with Visible False, and does nothing.
    ''' </summary>
    Private Sub S_hyou_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        ' Back from S_hyou2, which saved into myTable, the rows are read again.
        If Me.Visible AndAlso LblYear.Text <> "" Then Make_gvList()
    End Sub

    Private Sub CmdSinki_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSinki.Click
        ' K_shinki refreshes this form's purchaser lists when myForm holds its name.
        myForm = Me.Name
        ' K_shinki opens without blocking, so this screen stays open underneath.
        K_shinki.DefInstance.Show()
    End Sub

    ''' <summary>A group of the sheet's purchasers (S_Group1); CmbGroup then offers it.</summary>
    Private Sub CmdGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGroup.Click
        Dim frm As New S_Group1

        frm.Opener = Me
        ' The group dialog is modal, so the list is rebuilt only after it closes.
        frm.ShowDialog()
        frm.Dispose()

        ' The list is rebuilt so that a group just made can be chosen.
        Make_CmbGroup()
    End Sub

    ''' <summary>CmbGroup: a blank entry, then t_グループ一覧's names.</summary>
    Private Sub Make_CmbGroup()
        Dim rs As DAO.Recordset

        rs = DB.OpenRecordset("t_グループ一覧")
        CmbGroup.Items.Clear()
        ' The blank entry comes first so that choosing it sends "" and lists every purchaser.
        CmbGroup.Items.Add("")
        Do While Not rs.EOF
            CmbGroup.Items.Add(rs.Fields(1).Value)
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' A new detail sheet of this sheet (S_Meisai2): its first save makes the table and counts it
    ''' in myMeisai, which is then written into the sheet's 明細.
    ''' </summary>
    Private Sub CmdMeisai_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMeisai.Click
        Dim qd As DAO.QueryDef
        Dim frm As New S_Meisai2

        ' Reset before each dialog, so no table name from an earlier detail sheet carries over.
        myTable2 = ""
        frm.ShowDialog()
        frm.Dispose()

        ' Runs after every dialog, writing myMeisai into 明細 whether or not the count changed.
        qd = DB.CreateQueryDef("", "PARAMETERS pMeisai Short, pTable Text; UPDATE t_総括表一覧 SET 明細 = [pMeisai] WHERE テーブル名 = [pTable];")
        qd.Parameters("pMeisai").Value = myMeisai
        qd.Parameters("pTable").Value = myTable
        qd.Execute()
    End Sub

    ''' <summary>The open sheet's preview (S_view1), from the print tables as S_print fills them.</summary>
    Private Sub CmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click
        Dim frm As S_view1

        ' If Make_PrintTables returns False, no preview is shown.
        If Not S_print.Make_PrintTables() Then Exit Sub
        frm = New S_view1
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        ' No keeps the screen. Grid edits reach myTable only through 保存.
        If MsgBox("新たに入力されたデータもしくは修正されたデータがあった場合、" & vbLf & "作成ボタンを押さないと保存されませんがよろしいですか？" & vbLf & "メインメニューに戻る場合は「はい」をクリックしてください。", MsgBoxStyle.YesNo, "総括表の作成終了の確認") = MsgBoxResult.No Then
            Exit Sub
        End If

        MainMenu.DefInstance.Show()
        ' Closing disposes the form, so the next visit builds a new one and Load resets the year,
        ' month and grid.
        Me.Close()
    End Sub

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' A WM_SYSCOMMAND carrying SC_CLOSE comes from the title-bar close box, Alt+F4 or the
        ' system menu.
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060
        ' The title-bar close takes the path of 戻る, back to the menu.
        If m.Msg = WM_SYSCOMMAND AndAlso (m.WParam.ToInt64() And &HFFF0) = SC_CLOSE Then
            cmdReturn.PerformClick()
            ' Returning here keeps the base from handling the close, so the form closes only after
            ' the 戻る confirmation.
            Return
        End If
        MyBase.WndProc(m)
    End Sub
End Class
