' A Windows Forms screen that lists purchasers from t_購入者一覧 in a read-only grid and hides rows
' whose フリガナ holds the restored-deletion marker. The modify button copies the first cell of the
' selected row into SSNo and then opens K_syusei. The new and return buttons open other forms, and
' each navigation closes this form after showing the next one. Printing rebuilds p_購入者一覧 from the
' source table with shortened text fields, then shows K_view modally. A shared default instance,
' created lazily by DefInstance, lets other forms reach this one, and the window's close box is
' routed to the return button.
Partial Friend Class K_List
    Inherits BaseForm

    ''' <summary>
    ''' The shared default instance. DefInstance replaces it when it is Nothing or already disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As K_List
    ''' <summary>
    ''' Set only while DefInstance is constructing, so the constructor knows to register itself as
    ''' the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Public Sub New()
        MyBase.New()
        ' Only the first instance becomes the default: one built by DefInstance, or one whose type
        ' declares the entry point. Any reflection failure is swallowed and leaves no default.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reading this property may create and register a new form. The setter lets callers replace or
    ''' clear the default.
    ''' </summary>
    Public Shared Property DefInstance() As K_List
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New K_List()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As K_List)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' 「修正」ボタンクリックイベント
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub CmdDetail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDetail.Click
        If gvList.Rows.Count = 0 Then
            MsgBox("データがありません。", , "エラー")
            Exit Sub
        End If
        ' Column 0 holds SEQ_購入者 because the load query selects it first. MultiSelect is off, so
        ' the first selected cell gives the chosen row.
        SSNo = gvList.Item(0, gvList.SelectedCells(0).RowIndex).Value
        K_syusei.DefInstance.Show()
        Me.Close()
    End Sub

    Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click
        K_shinki.DefInstance.Show()
        Me.Close()
    End Sub

    Private Sub CmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click
        Dim wRS1, wRS2 As DAO.Recordset
        Dim wkSEQ As Short
        Dim Report As New K_view
        If gvList.Rows.Count = 0 Then
            MsgBox("データがありません。", , "印刷エラー")
            Exit Sub
        End If
        ' The whole source table is read here rather than the load query, so the marker filter is
        ' repeated in code below.
        wRS1 = DB.OpenRecordset("t_購入者一覧")
        ' The print table is emptied first so that repeated prints do not pile up rows.
        DB.Execute("DELETE * FROM p_購入者一覧;")
        wRS2 = DB.OpenRecordset("p_購入者一覧")
        Do Until wRS1.EOF
            ' The counter rises before the filter, so each skipped restored-deletion row leaves a
            ' gap in Print SEQ. As a Short it overflows past 32767 source rows. A Null フリガナ is not
            ' the marker, so its row is printed.
            wkSEQ += 1
            If IsDBNull(wRS1.Fields("フリガナ").Value) OrElse wRS1.Fields("フリガナ").Value <> "★削除データのため一時復活" Then
                wRS2.AddNew()
                wRS2.Fields("Print SEQ").Value = wkSEQ
                wRS2.Fields("SEQ_購入者").Value = wRS1.Fields("SEQ_購入者").Value
                ' Mid keeps at most 42 characters, so a 50-character name prints only its first
                ' 42.
                wRS2.Fields("氏名").Value = Mid(wRS1.Fields("氏名").Value, 1, 42)
                'ToTextで吸収すると元々の空白がなくなってしまい、末尾がDBNull判定出来ない。
                If Not IsDBNull(wRS1.Fields("フリガナ").Value) Then wRS2.Fields("フリガナ").Value = Mid(wRS1.Fields("フリガナ").Value, 1, 38)
                wRS2.Fields("所在地").Value = Mid(wRS1.Fields("所在地").Value, 1, 44)
                wRS2.Fields("電話番号").Value = wRS1.Fields("電話番号").Value
                If Not IsDBNull(wRS1.Fields("所属農林漁協等組合名").Value) Then wRS2.Fields("所属農林漁協等組合名").Value = Mid(wRS1.Fields("所属農林漁協等組合名").Value, 1, 18)
                wRS2.Update()
            End If
            wRS1.MoveNext()
        Loop
        wRS1.Close()
        wRS2.Close()
        ' ShowDialog blocks until the report closes. A modal form is not disposed on close, so it
        ' is disposed explicitly.
        Report.ShowDialog()
        Report.Dispose()
    End Sub


    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        MainMenu.DefInstance.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub K_List_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, j As Short
        Dim aLine As New List(Of String)
        Dim sql As String
        Dim rec As DAO.Recordset
        With gvList
            .Rows.Clear()   'グリッドクリア
            .Columns.Clear()
            .ReadOnly = True
            .RowHeadersVisible = False  '左端の行ヘッダーの非表示
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False    '1セル選択
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .Columns.Add("col1", "No")
            .Columns.Add("col2", "氏名")
            .Columns.Add("col3", "ﾌﾘｶﾞﾅ")
            .Columns.Add("col4", "所在地")
            .Columns.Add("col5", "電話番号")
            .Columns.Add("col6", "所属農林漁協等組合名")
            'ソース
            sql = ""
            sql = sql & "SELECT "
            sql = sql & "t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名, t_購入者一覧.フリガナ, t_購入者一覧.所在地, "
            sql = sql & "t_購入者一覧.電話番号, t_購入者一覧.所属農林漁協等組合名 "
            ' In SQL a comparison with Null is unknown, so the Is Null branch is needed to keep
            ' rows that have no フリガナ.
            sql = sql & "FROM t_購入者一覧 WHERE (((t_購入者一覧.フリガナ)<>'★削除データのため一時復活' Or (t_購入者一覧.フリガナ) Is Null));"
            rec = DB.OpenRecordset(sql)
            Do Until rec.EOF
                aLine.Clear()
                ' Fields are added in select order, so the six selected columns line up with the
                ' six grid columns, and Null is shown as an empty string.
                For j = 0 To rec.Fields.Count - 1
                    If IsDBNull(rec.Fields(j).Value) Then
                        aLine.Add("")
                    Else
                        aLine.Add(rec.Fields(j).Value)
                    End If
                Next
                .Rows.Add(aLine.ToArray) ' リストの内容を追加
                rec.MoveNext()
            Loop
            rec.Close()
            .AutoResizeColumns() '列の長さを調整
        End With
    End Sub

    ''' <summary>
    ''' グリッドにてEnterキー入力時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gvList.KeyPress
        ' Enter only moves focus to the new-entry button and does not open anything.
        If e.KeyChar = ChrW(Keys.Enter) Then CmdNew.Focus()
    End Sub

    ''' <summary>
    ''' グリッドにてダブルクリック時イベント（←DataGridView.DoubleClick）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gvList_DoubleClick(sender As Object, e As EventArgs) Handles gvList.DoubleClick
        ' BeginInvoke runs the modify click after the double-click handler returns, so the form is
        ' not closed while the grid is still handling the event.
        BeginInvoke(New MethodInvoker(AddressOf Me.CmdDetail.PerformClick))
    End Sub


    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060
        ' The low four bits of wParam are used by the system, so they are masked off before
        ' comparing with SC_CLOSE. A matching message is not passed to the base, so the form does
        ' not close itself, and the return path shows MainMenu instead.
        If m.Msg = WM_SYSCOMMAND AndAlso (m.WParam.ToInt64() And &HFFF0) = SC_CLOSE Then
            cmdReturn.PerformClick()    '閉じるボタン押下時、「戻る」ボタンクリックイベント処理を実行
        Else
            MyBase.WndProc(m)
        End If
    End Sub
End Class
