''' <summary>
''' Shows a read-only grid of registration-number rows whose 新旧フラグ is False, read from DB through
''' DAO on Load, and sends the user to other forms from it. Detail puts the selected row's
''' first-column value in the shared SSNo and opens J_syusei, New opens J_shinki, and Return opens
''' MainMenu; each then closes this form. Print copies every grid row into p_登録番号一覧, cutting three
''' text columns to fixed lengths, then shows a J_view dialog. A default instance that DefInstance
''' creates on demand lets other forms reach this one, and the title-bar close command is sent
''' through the return button.
''' </summary>
Friend Class J_List
	Inherits BaseForm

    ''' <summary>
    ''' Holds the instance that DefInstance returns; it is replaced when it is Nothing or disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As J_List
    ''' <summary>
    ''' True only while DefInstance builds a new form, so that the constructor registers that form
    ''' as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        ' A form becomes the default only when no default exists and either DefInstance is
        ' building it or its type declares the entry point. Any exception from that lookup is
        ' ignored.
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

    Public Shared Property DefInstance() As J_List
        Get
            ' A form that has been closed is disposed and cannot be shown again, so the next
            ' access builds a new one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New J_List()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As J_List)
            m_vb6FormDefInstance = Value
        End Set
    End Property
	
    Private Sub CmdDetail_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDetail.Click
        'データがない場合はエラー
        If gvList.SelectedCells.Count = 0 Then
            MsgBox("データがありません。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        'データがある場合SSロードへ
        SSNo = gvList.Item(0, gvList.SelectedCells(0).RowIndex).Value

        ' The next form is shown before this one closes.
        J_syusei.DefInstance.Show()
        Me.Close()
    End Sub


    Private Sub CmdNew_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdNew.Click

        J_shinki.DefInstance.Show()
        Me.Close()

    End Sub


    Private Sub CmdPrint_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdPrint.Click
        Dim Rs As DAO.Recordset
        Dim i As Short
        Dim j As Short
        Dim f As New J_view

        'データがない場合はエラー
        If gvList.Rows.Count = 0 Then
            MsgBox("データがありません。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "印刷エラー")
            Exit Sub
        End If

        'テンポラリのクリア
        DB.Execute("DELETE * FROM p_登録番号一覧;")

        'p_登録番号一覧テンポラリ書き込み
        Rs = DB.OpenRecordset("p_登録番号一覧")

        With gvList
            For i = 0 To .RowCount - 1
                'テンポラリ書き込み
                Rs.AddNew()
                ' Field 0 gets the 1-based row number, so grid column j goes to field j+1. For
                ' example, the 名称 column (j = 2) goes to field 3.
                Rs.Fields(0).Value = i + 1
                For j = 0 To .ColumnCount - 1
                    Select Case j
                        Case 2
                            '名称は30桁まで
                            Rs.Fields(j + 1).Value = Mid(Trim(.Item(j, i).Value), 1, 30)
                        Case 3
                            '所在地は前半は44桁まで
                            Rs.Fields(j + 1).Value = Mid(Trim(.Item(j, i).Value), 1, 44)
                        Case 7
                            '直近供給先は22桁まで
                            Rs.Fields(j + 1).Value = Mid(Trim(.Item(j, i).Value), 1, 22)
                        Case Else
                            Rs.Fields(j + 1).Value = .Item(j, i).Value
                    End Select
                Next
                Rs.Update()
            Next
        End With
        Rs.Close()

        ' ShowDialog blocks until the viewer closes. A form shown this way is not disposed on
        ' close, so Dispose is called here.
        f.ShowDialog()
        f.Dispose()
    End Sub


    Private Sub CmdReturn_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdReturn.Click

        MainMenu.DefInstance.Show()
        Me.Close()
    End Sub

    Private Sub J_List_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim j As Short
        Dim s As String
        Dim Rs As DAO.Recordset
        Dim l As New List(Of String)

        With gvList
            'クリアー
            .Rows.Clear()
            .Columns.Clear()
            .ReadOnly = True
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False

            'ヘッダー設定
            .Columns.Add("col1", "No")
            .Columns.Add("col2", "登録番号")
            .Columns.Add("col3", "名称")
            .Columns.Add("col4", "所在地")
            .Columns.Add("col5", "電話番号")
            .Columns.Add("col6", "系列元売名")
            .Columns.Add("col7", "二者三者四者の別")
            .Columns.Add("col8", "直近供給元")

            'レコードセット
            s = ""
            s = s & "SELECT "
            s = s & "t_登録番号一覧.SEQ_登録番号, t_登録番号一覧.登録番号, t_登録番号一覧.名称, t_登録番号一覧.所在地, t_登録番号一覧.電話番号, "
            s = s & "t_登録番号一覧.系列名, t_登録番号一覧.二者三者の別, t_登録番号一覧.直近供給先 "
            ' The eight selected fields match the eight grid columns in order.
            s = s & "FROM t_登録番号一覧 WHERE (((t_登録番号一覧.新旧フラグ)=False)) ORDER BY SEQ_登録番号;"

            'レコードセット
            Rs = DB.OpenRecordset(s)
            Do Until Rs.EOF
                'リストのクリア
                l.Clear()
                '一行ずつ追加
                For j = 0 To Rs.Fields.Count - 1
                    ' Grid column j receives field j as text.
                    l.Add(Rs.Fields(j).Value.ToString)
                Next
                .Rows.Add(l.ToArray)
                Rs.MoveNext()
            Loop

            Rs.Close()
            Rs = Nothing

            ' Widths are fitted after all rows are loaded, so they match the content.
            gvList.AutoResizeColumns()
        End With
    End Sub

    Private Sub gvList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gvList.KeyPress
        ' Enter moves focus to the New button instead of the grid handling the key.
        If e.KeyChar = vbCr Then
            CmdNew.Focus()
        End If
    End Sub

    Private Sub gvList_DoubleClick(sender As Object, e As EventArgs) Handles gvList.DoubleClick
        ' The click is queued, so Detail closes the form only after the grid's DoubleClick
        ' handling has returned, not while it runs.
        BeginInvoke(New MethodInvoker(AddressOf cmdDetail.PerformClick))
    End Sub

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND = &H112
        Const SC_CLOSE = &HF060

        ' Windows uses the low four bits of wParam, so they are masked off before comparing with
        ' SC_CLOSE.
        If (m.Msg = WM_SYSCOMMAND) AndAlso ((m.WParam.ToInt64() And &HFFF0) = SC_CLOSE) Then
            ' For this message the base handler is not called. The return button shows MainMenu
            ' and closes the form.
            cmdReturn.PerformClick()
        Else
            MyBase.WndProc(m)
        End If
    End Sub

End Class
