' Provides a form for entering dated purchase quantities for one buyer at a time and storing them
' in a per-sheet table. Load fills the buyer and group lists and sets up the grid. Choosing a
' group narrows the buyer list. Choosing a buyer copies that buyer's details into the Txtdetail
' boxes and reloads their rows from the table named by myTable2. Saving validates the grid,
' creates that table on the first save, and replaces the buyer's stored rows with the grid rows.
' The grid handlers keep column 0 numbered from 1 and keep the LblKei total in step.
Option Strict Off
Option Explicit On

Imports DAO
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class S_Meisai2

    ''' <summary>
    ''' The first instance registers itself as the shared default instance in two cases: when
    ''' DefInstance is creating it, or when this form type declares the entry point. The reflection
    ''' check sits in an empty Try, so any exception there leaves the default unset.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    ''' <summary>
    ''' Backs DefInstance and is set either by the constructor or by the property.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As S_Meisai2
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a new form only when there is none or the current one is disposed, so repeated reads
    ''' return the same live form. The flag set around New lets the constructor register that
    ''' instance.
    ''' </summary>
    Public Shared Property DefInstance() As S_Meisai2
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New S_Meisai2()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As S_Meisai2)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

	''' <summary>
	''' Works in three steps: it drops the selected grid rows, shows the chosen buyer's details, and
	''' then rebuilds the grid and total from myTable2.
	''' </summary>
	Private Sub CmbKounyu_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbKounyu.SelectedIndexChanged
		Dim ii As Short
		
        Dim myRS As DAO.Recordset
        Dim mySum As Integer
        With Me.gvList
            Dim RowList As New List(Of DataGridViewRow)

            ' Rows are first collected without duplicates, because several selected cells can
            ' share a row. Removal happens only after SelectedCells has been fully walked.
            For Each Cell As DataGridViewCell In .SelectedCells
                If .Rows(Cell.RowIndex).IsNewRow Then Continue For
                If Not RowList.Contains(.Rows(Cell.RowIndex)) Then
                    RowList.Add(.Rows(Cell.RowIndex))
                End If
            Next

            For Each Row As DataGridViewRow In RowList
                If Not Row.IsNewRow Then .Rows.Remove(Row)
            Next
        End With
        ' Every row of the buyer table is scanned, and any row whose first field equals the SEQ
        ' taken from the combo text fills the detail boxes.
        myRS = DB.OpenRecordset("t_購入者一覧")

        Do Until myRS.EOF
            If GetSEQ(CmbKounyu.Text) = myRS(0).Value Then
                '一旦グリッドのクリアをしないと以下の文が動かない。
                Txtdetail(0).Text = myRS(0).Value
                ' Fields 2 to 4 go into Txtdetail(2) to Txtdetail(4), while Txtdetail(1) is left
                ' as it was.
                For ii = 2 To 4
                    Txtdetail(ii).Text = Convert.ToString(myRS(ii).Value)
                Next ii
            End If
            myRS.MoveNext()
        Loop
        myRS.Close()
        myRS = Nothing

        ' Before the first save of a new detail sheet it has no table yet.
        If myTable2 = "" Then Exit Sub
        ' In the table CmdSave creates, field 0 is 日付, field 1 is SEQ_購入者 and field 5 is 購入数量.
        ' Only rows whose field 1 matches the chosen buyer are shown.
        myRS = DB.OpenRecordset(myTable2)
		ii = 0
        Me.gvList.Rows.Clear()

        Do Until myRS.EOF
            If GetSEQ(CmbKounyu.Text) = myRS(1).Value Then
                With gvList
                    ' The counter ii follows the rows added to the just-cleared grid, so the third
                    ' matching record lands in row 2 with SEQ 3.
                    .Rows.Add()
                    .Item(0, ii).Value = ii + 1
                    If IsDate(myRS.Fields(0).Value) Then .Item(1, ii).Value = CDate(myRS.Fields(0).Value)
                    .Item(2, ii).Value = myRS.Fields(5).Value
                End With
                ii = ii + 1
            End If
            myRS.MoveNext()
        Loop
        myRS.Close()
        myRS = Nothing

        '一覧表の合計を計算し、表示する

        With Me.gvList

            mySum = 0
            ' An empty cell, such as the new-entry row, is skipped. Quantities of 3 and 5
            ' therefore show 8.
            For ii = 0 To .RowCount - 1
                If Not IsNothing(.Item(2, ii).Value) Then
                    mySum = mySum + CInt(.Item(2, ii).Value)
                End If
            Next ii
            Me.LblKei.Text = mySum

        End With

    End Sub
	
	
	
	''' <summary>
	''' Enter is turned into a Tab so focus moves on. The key is then marked handled so the Enter
	''' character itself goes no further.
	''' </summary>
	Private Sub CmbKounyu_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CmbKounyu.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
			System.Windows.Forms.SendKeys.Send("{TAB}")
			KeyAscii = 0
		End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected rows after a Yes answer, then totals the numeric quantities and
    ''' renumbers column 0.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click

        If MsgBox("選択されたデータを削除してもよろしいですか？", MsgBoxStyle.YesNo, "データの削除") = MsgBoxResult.No Then Exit Sub

        Dim ii As Short
        Dim mySum As Integer
        Dim RowList As New List(Of DataGridViewRow)

        For Each Cell As DataGridViewCell In Me.gvList.SelectedCells
            If Me.gvList.Rows(Cell.RowIndex).IsNewRow Then Continue For
            If Not RowList.Contains(Me.gvList.Rows(Cell.RowIndex)) Then
                RowList.Add(Me.gvList.Rows(Cell.RowIndex))
            End If
        Next

        For Each Row As DataGridViewRow In RowList
            Me.gvList.Rows.Remove(Row)
        Next

        mySum = 0

        ' The new-entry row and any non-numeric cells are left out of the sum.
        For ii = 0 To Me.gvList.RowCount - 1
            If Me.gvList.Rows(ii).IsNewRow Then Continue For
            If IsNumeric(Me.gvList.Item(2, ii).Value) Then
                mySum = mySum + CInt(Me.gvList.Item(2, ii).Value)
            End If
        Next ii
        Me.LblKei.Text = mySum
        For ii = 0 To Me.gvList.RowCount - 1
            Me.gvList.Item(0, ii).Value = ii + 1
        Next ii

	End Sub

    ''' <summary>
    ''' Appends a row and renumbers every row from 1. This keeps column 0 as the position in the
    ''' grid.
    ''' </summary>
    Private Sub CmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInsert.Click
        Dim ii As Integer
        Me.gvList.Rows.Add()
        For ii = 0 To Me.gvList.RowCount - 1
            Me.gvList.Item(0, ii).Value = ii + 1
        Next
    End Sub

    ''' <summary>
    ''' This confirmation is also reached from the window's close command through WndProc.
    ''' </summary>
    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click

        If MsgBox("保存はされましたか？" & vbLf & "新たに入力されたデータ、または修正されたデータがあった場合、" & vbLf & "保存ボタンをクリックしないと保存されません。" & vbLf & "総括表入力画面に戻る場合は「はい」をクリックしてください。", vbYesNo, "一括入力終了の確認") = MsgBoxResult.No Then Exit Sub

        Me.Close()

    End Sub
	
	
	Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click

		If MsgBox("データを保存しますか", vbYesNo, "入力データの保存の確認") = MsgBoxResult.No Then Exit Sub

        Dim ii As Short

		Dim myRS As DAO.Recordset
        With Me.gvList

            ' When the first row is the new-entry row, the grid holds no entered data.
            If .Rows(0).IsNewRow Then  'データがない場合
                MsgBox("データがありません。", MsgBoxStyle.OkOnly, "未入力データの確認")
                .Item(1, 0).Selected = True
                Exit Sub
            End If
            If Txtdetail(0).Text = "" Then
                MsgBox("購入者が選択されていません。", MsgBoxStyle.OkOnly, "未入力データの確認")
                Exit Sub
            End If

            For ii = 0 To .RowCount - 1

                If .Rows(ii).IsNewRow Then Continue For

                ' A row with both date and quantity empty is ignored here and again when writing.
                If IsNothing(.Item(1, ii).Value) AndAlso IsNothing(.Item(2, ii).Value) Then Continue For

                If IsNothing(.Item(1, ii).Value) OrElse Not IsDate(.Item(1, ii).Value) Then
                    MsgBox("日付が未入力です。" & vbLf & "必ず入力をしてください。", MsgBoxStyle.OkOnly, "未入力データの確認")
                    .Item(1, ii).Selected = True
                    .BeginEdit(True)
                    Exit Sub
                End If

                If IsNothing(.Item(2, ii).Value) Then
                    MsgBox("購入数量が未入力です。" & vbLf & "必ず入力をしてください。", MsgBoxStyle.OkOnly, "未入力データの確認")
                    .Item(2, ii).Selected = True
                    .BeginEdit(True)
                    Exit Sub
                ElseIf Not IsNumeric(.Item(2, ii).Value) Then
                    MsgBox("購入数量の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                    .Item(2, ii).Selected = True
                    .BeginEdit(True)
                    Exit Sub
                ElseIf CLng(.Item(2, ii).Value) = 0 Then
                    MsgBox("購入数量が未入力です。" & vbLf & "必ず入力をしてください。", MsgBoxStyle.OkOnly, "未入力データの確認")
                    .Item(2, ii).Selected = True
                    .BeginEdit(True)
                    Exit Sub
                End If

                ' A value such as "2.5" gives 2.5 from CDbl but 2 from CLng, so it is rejected.
                ' Negative whole numbers pass this check.
                If CDbl(.Item(2, ii).Value) <> CLng(.Item(2, ii).Value) Then
                    MsgBox("購入数量は整数で入力してください。", MsgBoxStyle.OkOnly, "購入数量エラー")
                    .Item(2, ii).Selected = True
                    .BeginEdit(True)
                    Exit Sub
                End If

            Next ii

            ' The table name is built from zero-padded parts and myMeisai is advanced first. For
            ' example, year 5, month 4, myTouroku "1" and myMeisai 0 give "ts_0504_1_001". After
            ' this, later saves reuse the same table.
            If myTable2 = "" Then
                myMeisai = myMeisai + 1
                myTable2 = "ts_" & VB6.Format(myYear, "00") & VB6.Format(myMonth, "00") & "_" & myTouroku & "_" & VB6.Format(myMeisai, "000")
                '同じ作成月、登録回数、明細回数の表が過去にあり、削除されていない場合、
                '表を再度作成しようとすると重複エラーになるので、元の表を削除する。
                For ii = 0 To DB.TableDefs.Count - 1
                    ' A leftover table with the same name is dropped, because appending a
                    ' duplicate TableDef would fail.
                    If DB.TableDefs(ii).Name = myTable2 Then
                        DB.TableDefs.Delete(myTable2)
                        Exit For
                    End If
                Next ii
                Dim myTBL As TableDef = DB.CreateTableDef(myTable2)
                Dim newtable As TableDef = myTBL
                ' The fields are appended in this order, which fixes the positions that the buyer
                ' handler reads by index.
                newtable.Fields.Append(newtable.CreateField("日付", DataTypeEnum.dbText, 255))
                newtable.Fields.Append(newtable.CreateField("SEQ_購入者", DataTypeEnum.dbInteger))
                newtable.Fields.Append(newtable.CreateField("氏名", DataTypeEnum.dbText, 255))
                newtable.Fields.Append(newtable.CreateField("所在地", DataTypeEnum.dbText, 255))
                newtable.Fields.Append(newtable.CreateField("電話番号", DataTypeEnum.dbText, 20))
                newtable.Fields.Append(newtable.CreateField("購入数量", DataTypeEnum.dbLong))
                newtable = Nothing
                DB.TableDefs.Append(myTBL)
            End If

            myRS = DB.OpenRecordset(myTable2)

            ' Every stored row for this buyer is deleted before the grid rows are added. A save
            ' therefore replaces the buyer's whole set, rather than merging with it.
            Do Until myRS.EOF
                If myRS(1).Value = Txtdetail(0).Text Then
                    myRS.Delete()
                End If
                myRS.MoveNext()
            Loop

            For ii = 0 To .RowCount - 1
                If .Rows(ii).IsNewRow Then Continue For
                If IsNothing(.Item(1, ii).Value) And IsNothing(.Item(2, ii).Value) Then Continue For
                myRS.AddNew()
                ' 日付 is a text field, so the date is stored in its text form.
                myRS.Fields("日付").Value = .Item(1, ii).Value
                myRS.Fields("購入数量").Value = .Item(2, ii).Value
                myRS.Fields("SEQ_購入者").Value = Txtdetail(0).Text
                myRS.Fields("氏名").Value = GetName(CmbKounyu.Text)
                myRS.Fields("所在地").Value = Txtdetail(2).Text
                myRS.Fields("電話番号").Value = Txtdetail(3).Text
                myRS.Update()
            Next ii

            myRS.Close()
            myRS = Nothing

        End With

		MsgBox("データを保存しました。", MsgBoxStyle.OkOnly, "データの保存の確認")
		
	End Sub
	
	''' <summary>
	''' Fills both combo lists and builds the three-column grid: a frozen read-only SEQ column, a
	''' date column and a quantity column.
	''' </summary>
	Private Sub S_Meisai2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim ii As Short
		
		'グループテーブルから選択リストに追加

        Dim myRS As DAO.Recordset
        Dim c As String
        '一覧表の設定　無地シートに初期設定を設定する。
        c = ""
        c = c & "SELECT "
        c = c & "t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名, t_購入者一覧.所在地, "
        c = c & "t_購入者一覧.電話番号, t_購入者一覧.所属農林漁協等組合名, t_購入者一覧.フリガナ "
        c = c & "FROM t_購入者一覧 "
        ' Buyers whose フリガナ holds this marker value are left out of the list.
        c = c & "WHERE ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活') "
        c = c & "ORDER BY t_購入者一覧.フリガナ"
        c = c & ";"
        myRS = DB.OpenRecordset(c)
        Do Until myRS.EOF
            ' Each item has the form name, three spaces, SEQ. GetSEQ and GetName are applied to
            ' this text later.
            CmbKounyu.Items.Add(myRS(1).Value & "   " & myRS(0).Value)
            myRS.MoveNext()
        Loop
        myRS.Close()
        myRS = DB.OpenRecordset("t_グループ一覧")
		' The empty first entry makes CmbGroup_SelectedIndexChanged list buyers through
		' GetKounyuSQL instead of by group.
		CmbGroup.Items.Add("")
        Do Until myRS.EOF
            CmbGroup.Items.Add(myRS(1).Value)
            myRS.MoveNext()
        Loop
        myRS.Close()

        With gvList
            .ColumnCount = 3
            .Columns(0).Frozen = True
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
            .Columns(0).ReadOnly = True
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            .Columns(1).ValueType = GetType(Date)
            .Columns(2).ValueType = GetType(Integer)
            .Columns(0).HeaderText = "SEQ"
            .Columns(1).HeaderText = "日付"
            .Columns(1).Name = "日付"
            .Columns(2).HeaderText = "購入数量（㍑）"
            ' The plain date column is replaced by a CalendarColumn inserted at index 1. The old
            ' column, now at index 2, is then removed by name.
            Dim CalenderColumn As New CalendarColumn
            CalenderColumn.HeaderText = .Columns(1).HeaderText
            .Columns.Insert(1, CalenderColumn)
            .Columns.Remove("日付")
            ' The name is given only after Remove, so Remove("日付") can match only the old column.
            CalenderColumn.Name = "日付"
            '右寄せ
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            For ii = 0 To 2

                .AutoResizeColumn(ii)
                If ii = 1 Then
                    ' After auto-sizing, the date column is widened by a further 40 pixels.
                    gvList.Columns(ii).Width = gvList.Columns(ii).Width + 40
                End If

            Next ii

            Me.LblKei.Text = ""

        End With

    End Sub

    ''' <summary>
    ''' Renumbers the row being left and checks quantity edits before they are committed. It then
    ''' recomputes the total.
    ''' </summary>
    Private Sub gvList_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvList.CellValidating

        ' Column 0 is set to the row position whenever it is empty or out of step.
        If IsNothing(gvList(0, e.RowIndex).Value) Then
            gvList(0, e.RowIndex).Value = e.RowIndex + 1
        ElseIf CLng(gvList(0, e.RowIndex).Value) <> e.RowIndex + 1 Then
            gvList(0, e.RowIndex).Value = e.RowIndex + 1
        End If

        If e.ColumnIndex <> 2 Then Exit Sub

        ' A blank quantity is accepted and leaves the total unchanged.
        If Convert.ToString(e.FormattedValue) = "" Then Exit Sub

        With gvList

            If Not IsNothing(e.FormattedValue) AndAlso Not IsNumeric(e.FormattedValue) Then

                MsgBox("購入数量の欄に文字が混在しています。ご確認ください。", MsgBoxStyle.OkOnly, "入力エラー")
                .Item(2, e.RowIndex).Selected = True
                e.Cancel = True
                .BeginEdit(True)
                Exit Sub

            ElseIf CDbl(e.FormattedValue) <> CInt(e.FormattedValue) Then

                ' This branch rejects a fractional value: "1.5" gives 1.5 and 2, so the cell is
                ' cleared and editing restarts.
                MsgBox("購入数量は整数で入力してください", MsgBoxStyle.OkOnly, "入力エラー")
                .Item(2, e.RowIndex).Value = ""
                e.Cancel = True
                .BeginEdit(True)
                Exit Sub

            ElseIf CLng(e.FormattedValue) < 0 Then
                ' A negative quantity is kept and shown in red, and it reduces the total.
                .Item(2, e.RowIndex).Style.ForeColor = Color.Red
            Else
                .Item(2, e.RowIndex).Style.ForeColor = Color.Black
            End If

            Dim mySum As Integer = 0

            Dim ii As Short
            ' The edited cell's Value is not yet committed, so e.FormattedValue is used for that
            ' row. For example, with rows of 10 and 20 and the 20 being edited to 30, the label
            ' shows 40.
            For ii = 0 To .RowCount - 1
                If IsDBNull(e.FormattedValue) OrElse IsDBNull(.Item(2, ii).Value) Then Continue For
                Dim myKosu As String = IIf(ii = e.RowIndex, e.FormattedValue, .Item(2, ii).Value)
                If IsNumeric(myKosu) Then
                    mySum = mySum + CLng(myKosu)
                End If
            Next ii

            Me.LblKei.Text = mySum

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the buyer list from the chosen group's members, ordered by SEQ. An empty group uses
    ''' GetKounyuSQL("0").
    ''' </summary>
    Private Sub CmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbGroup.SelectedIndexChanged

        Dim myGroup As String
        Dim myRS As DAO.Recordset
        Dim c As String
        Dim ii As Short

        myGroup = CmbGroup.SelectedItem

        If myGroup = "" Then
            myRS = DB.OpenRecordset(GetKounyuSQL("0"))
        Else
            c = ""
            c = c & "SELECT t_購入者一覧.* "
            c = c & "FROM (t_グループ登録リスト "
            c = c & "INNER JOIN t_購入者一覧 ON "
            c = c & "t_グループ登録リスト.SEQ_購入者 = t_購入者一覧.SEQ_購入者) "
            c = c & "INNER JOIN t_グループ一覧 ON "
            c = c & "t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
            ' Single quotes in the group name are doubled so the name stays inside the SQL string
            ' literal.
            c = c & "WHERE (((t_グループ一覧.グループ名)='" & Replace(myGroup, "'", "''") & "') "
            c = c & "and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
            c = c & "ORDER BY t_購入者一覧.SEQ_購入者"
            c = c & ";"

            myRS = DB.OpenRecordset(c)

        End If

        ' The buyer list is rebuilt for the chosen group, and the shown buyer number and address
        ' fields are cleared, so a save needs a buyer chosen again.
        CmbKounyu.Items.Clear()

        Do Until myRS.EOF
            CmbKounyu.Items.Add(myRS(1).Value & "   " & myRS(0).Value)
            myRS.MoveNext()
        Loop
        myRS.Close()

        Txtdetail(0).Clear()
        For ii = 2 To 4
            Txtdetail(ii).Clear()
        Next

    End Sub

    ''' <summary>
    ''' Cancelling the error suppresses the grid's default error dialog when a cell value cannot be
    ''' converted.
    ''' </summary>
    Private Sub gvList_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gvList.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' These are the Win32 system-command message and its close code, which are sent by the
    ''' title-bar close button and by Alt+F4.
    ''' </summary>
    Const WM_SYSCOMMAND As Integer = &H112
    Const SC_CLOSE As Integer = &HF060

    <Security.Permissions.SecurityPermission( _
    Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The low four bits of WParam are masked off before comparing, so a value of &HF063 still
        ' matches SC_CLOSE. The close is then routed to cmdReturn, and the base handler is
        ' skipped.
        If m.Msg = WM_SYSCOMMAND AndAlso (m.WParam.ToInt64 And &HFFF0L) = SC_CLOSE Then
            cmdReturn.PerformClick()
            Return
        End If
        'Alt+F4で終了されてしまう
        MyBase.WndProc(m)
    End Sub
End Class
