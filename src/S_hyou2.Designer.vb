Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class S_hyou2
#Region "Windows フォーム デザイナによって生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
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
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmbSinki As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents _Txtdetail_0 As System.Windows.Forms.TextBox
    Public WithEvents CmdInsert As System.Windows.Forms.Button
    Public WithEvents CmbKounyu As System.Windows.Forms.ComboBox
    Public WithEvents _Txtdetail_4 As System.Windows.Forms.TextBox
    Public WithEvents _Txtdetail_3 As System.Windows.Forms.TextBox
    Public WithEvents cmdReturn As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents _Txtdetail_2 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_9 As System.Windows.Forms.Label
    Public WithEvents LblKei As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents LblYear As System.Windows.Forms.Label
    Public WithEvents LblMonth As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Txtdetail As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents CmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents gvList As System.Windows.Forms.DataGridView
    Public WithEvents Label3 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Txtdetail_4 = New System.Windows.Forms.TextBox()
        Me._Txtdetail_3 = New System.Windows.Forms.TextBox()
        Me._Txtdetail_2 = New System.Windows.Forms.TextBox()
        Me.LblYear = New System.Windows.Forms.Label()
        Me.LblMonth = New System.Windows.Forms.Label()
        Me.CmbSinki = New System.Windows.Forms.Button()
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me._Txtdetail_0 = New System.Windows.Forms.TextBox()
        Me.CmdInsert = New System.Windows.Forms.Button()
        Me.CmbKounyu = New System.Windows.Forms.ComboBox()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me._Label1_9 = New System.Windows.Forms.Label()
        Me.LblKei = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Txtdetail = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.CmbGroup = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gvList = New System.Windows.Forms.DataGridView()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Txtdetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(100, 7)
        Me.lblVersion.Size = New System.Drawing.Size(112, 14)
        Me.lblVersion.Text = "Version: 14.0.25420.1"
        '
        '_Txtdetail_4
        '
        Me._Txtdetail_4.AcceptsReturn = True
        Me._Txtdetail_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Txtdetail_4.BackColor = System.Drawing.SystemColors.Window
        Me._Txtdetail_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txtdetail_4.Enabled = False
        Me._Txtdetail_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txtdetail_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtdetail.SetIndex(Me._Txtdetail_4, CType(4, Short))
        Me._Txtdetail_4.Location = New System.Drawing.Point(84, 156)
        Me._Txtdetail_4.Margin = New System.Windows.Forms.Padding(2)
        Me._Txtdetail_4.MaxLength = 0
        Me._Txtdetail_4.Name = "_Txtdetail_4"
        Me._Txtdetail_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txtdetail_4.Size = New System.Drawing.Size(416, 22)
        Me._Txtdetail_4.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me._Txtdetail_4, "修正はできません。修正する場合は購入者情報から修正してください。")
        '
        '_Txtdetail_3
        '
        Me._Txtdetail_3.AcceptsReturn = True
        Me._Txtdetail_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Txtdetail_3.BackColor = System.Drawing.SystemColors.Window
        Me._Txtdetail_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txtdetail_3.Enabled = False
        Me._Txtdetail_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txtdetail_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtdetail.SetIndex(Me._Txtdetail_3, CType(3, Short))
        Me._Txtdetail_3.Location = New System.Drawing.Point(84, 128)
        Me._Txtdetail_3.Margin = New System.Windows.Forms.Padding(2)
        Me._Txtdetail_3.MaxLength = 0
        Me._Txtdetail_3.Name = "_Txtdetail_3"
        Me._Txtdetail_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txtdetail_3.Size = New System.Drawing.Size(221, 22)
        Me._Txtdetail_3.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me._Txtdetail_3, "修正はできません。修正する場合は購入者情報から修正してください。")
        '
        '_Txtdetail_2
        '
        Me._Txtdetail_2.AcceptsReturn = True
        Me._Txtdetail_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Txtdetail_2.BackColor = System.Drawing.SystemColors.Window
        Me._Txtdetail_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txtdetail_2.Enabled = False
        Me._Txtdetail_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txtdetail_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtdetail.SetIndex(Me._Txtdetail_2, CType(2, Short))
        Me._Txtdetail_2.Location = New System.Drawing.Point(84, 100)
        Me._Txtdetail_2.Margin = New System.Windows.Forms.Padding(2)
        Me._Txtdetail_2.MaxLength = 0
        Me._Txtdetail_2.Name = "_Txtdetail_2"
        Me._Txtdetail_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txtdetail_2.Size = New System.Drawing.Size(416, 22)
        Me._Txtdetail_2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me._Txtdetail_2, "修正はできません。修正する場合は購入者情報から修正してください。")
        '
        'LblYear
        '
        Me.LblYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblYear.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYear.Location = New System.Drawing.Point(198, 9)
        Me.LblYear.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYear.Size = New System.Drawing.Size(60, 22)
        Me.LblYear.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.LblYear, "修正はできません。修正する場合は購入者情報から修正してください。")
        '
        'LblMonth
        '
        Me.LblMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMonth.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMonth.Location = New System.Drawing.Point(292, 9)
        Me.LblMonth.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblMonth.Name = "LblMonth"
        Me.LblMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMonth.Size = New System.Drawing.Size(44, 22)
        Me.LblMonth.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.LblMonth, "修正はできません。修正する場合は購入者情報から修正してください。")
        '
        'CmbSinki
        '
        Me.CmbSinki.BackColor = System.Drawing.SystemColors.Control
        Me.CmbSinki.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSinki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSinki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmbSinki.Location = New System.Drawing.Point(307, 56)
        Me.CmbSinki.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbSinki.Name = "CmbSinki"
        Me.CmbSinki.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSinki.Size = New System.Drawing.Size(189, 28)
        Me.CmbSinki.TabIndex = 23
        Me.CmbSinki.Text = "購入者情報の新規入力"
        Me.CmbSinki.UseVisualStyleBackColor = False
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDelete.Location = New System.Drawing.Point(100, 443)
        Me.CmdDelete.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(86, 30)
        Me.CmdDelete.TabIndex = 15
        Me.CmdDelete.Text = "行の削除"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        '_Txtdetail_0
        '
        Me._Txtdetail_0.AcceptsReturn = True
        Me._Txtdetail_0.BackColor = System.Drawing.SystemColors.Window
        Me._Txtdetail_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Txtdetail_0.Enabled = False
        Me._Txtdetail_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Txtdetail_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txtdetail.SetIndex(Me._Txtdetail_0, CType(0, Short))
        Me._Txtdetail_0.Location = New System.Drawing.Point(414, 182)
        Me._Txtdetail_0.Margin = New System.Windows.Forms.Padding(2)
        Me._Txtdetail_0.MaxLength = 0
        Me._Txtdetail_0.Name = "_Txtdetail_0"
        Me._Txtdetail_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Txtdetail_0.Size = New System.Drawing.Size(86, 22)
        Me._Txtdetail_0.TabIndex = 14
        Me._Txtdetail_0.Visible = False
        '
        'CmdInsert
        '
        Me.CmdInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdInsert.BackColor = System.Drawing.SystemColors.Control
        Me.CmdInsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdInsert.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdInsert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdInsert.Location = New System.Drawing.Point(8, 443)
        Me.CmdInsert.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdInsert.Name = "CmdInsert"
        Me.CmdInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdInsert.Size = New System.Drawing.Size(86, 30)
        Me.CmdInsert.TabIndex = 13
        Me.CmdInsert.Text = "行の挿入"
        Me.CmdInsert.UseVisualStyleBackColor = False
        '
        'CmbKounyu
        '
        Me.CmbKounyu.BackColor = System.Drawing.SystemColors.Window
        Me.CmbKounyu.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbKounyu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKounyu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKounyu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbKounyu.Location = New System.Drawing.Point(84, 72)
        Me.CmbKounyu.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbKounyu.Name = "CmbKounyu"
        Me.CmbKounyu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbKounyu.Size = New System.Drawing.Size(204, 23)
        Me.CmbKounyu.TabIndex = 11
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Location = New System.Drawing.Point(420, 443)
        Me.cmdReturn.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(87, 30)
        Me.cmdReturn.TabIndex = 4
        Me.cmdReturn.Text = "戻　　る"
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSave.Location = New System.Drawing.Point(328, 443)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(85, 30)
        Me.CmdSave.TabIndex = 3
        Me.CmdSave.Text = "作　成"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        '_Label1_9
        '
        Me._Label1_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Label1_9.AutoSize = True
        Me._Label1_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_9, CType(9, Short))
        Me._Label1_9.Location = New System.Drawing.Point(294, 406)
        Me._Label1_9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(87, 15)
        Me._Label1_9.TabIndex = 22
        Me._Label1_9.Text = "購入数量計"
        '
        'LblKei
        '
        Me.LblKei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblKei.BackColor = System.Drawing.SystemColors.Window
        Me.LblKei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKei.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblKei.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblKei.Location = New System.Drawing.Point(386, 399)
        Me.LblKei.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblKei.Name = "LblKei"
        Me.LblKei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblKei.Size = New System.Drawing.Size(118, 25)
        Me.LblKei.TabIndex = 21
        Me.LblKei.Text = "12,345,678"
        Me.LblKei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Label1_7
        '
        Me._Label1_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Label1_7.AutoSize = True
        Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
        Me._Label1_7.Location = New System.Drawing.Point(138, 13)
        Me._Label1_7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(56, 16)
        Me._Label1_7.TabIndex = 20
        Me._Label1_7.Text = "作成月"
        '
        '_Label1_6
        '
        Me._Label1_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Label1_6.AutoSize = True
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Location = New System.Drawing.Point(265, 13)
        Me._Label1_6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(23, 15)
        Me._Label1_6.TabIndex = 19
        Me._Label1_6.Text = "年"
        '
        '_Label1_4
        '
        Me._Label1_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(340, 13)
        Me._Label1_4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(23, 15)
        Me._Label1_4.TabIndex = 18
        Me._Label1_4.Text = "月"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(8, 192)
        Me._Label1_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(87, 15)
        Me._Label1_3.TabIndex = 12
        Me._Label1_3.Text = "購入リスト"
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(8, 160)
        Me._Label1_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(71, 15)
        Me._Label1_5.TabIndex = 9
        Me._Label1_5.Text = "所属組合"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(8, 76)
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(55, 15)
        Me._Label1_1.TabIndex = 8
        Me._Label1_1.Text = "購入者"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 132)
        Me._Label1_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(55, 15)
        Me._Label1_2.TabIndex = 6
        Me._Label1_2.Text = "ＴＥＬ"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 104)
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(55, 15)
        Me._Label1_0.TabIndex = 2
        Me._Label1_0.Text = "住　所"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "一括入力"
        '
        'CmbGroup
        '
        Me.CmbGroup.BackColor = System.Drawing.SystemColors.Window
        Me.CmbGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGroup.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbGroup.Location = New System.Drawing.Point(84, 44)
        Me.CmbGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbGroup.Name = "CmbGroup"
        Me.CmbGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbGroup.Size = New System.Drawing.Size(204, 23)
        Me.CmbGroup.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(71, 15)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "グループ"
        '
        'gvList
        '
        Me.gvList.AllowUserToDeleteRows = False
        Me.gvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvList.Location = New System.Drawing.Point(8, 214)
        Me.gvList.Margin = New System.Windows.Forms.Padding(2)
        Me.gvList.Name = "gvList"
        Me.gvList.RowTemplate.Height = 24
        Me.gvList.Size = New System.Drawing.Size(496, 170)
        Me.gvList.TabIndex = 10
        '
        'S_hyou2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(517, 484)
        Me.Controls.Add(Me.CmbGroup)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbSinki)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me._Txtdetail_0)
        Me.Controls.Add(Me.CmdInsert)
        Me.Controls.Add(Me.CmbKounyu)
        Me.Controls.Add(Me._Txtdetail_4)
        Me.Controls.Add(Me._Txtdetail_3)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me._Txtdetail_2)
        Me.Controls.Add(Me._Label1_9)
        Me.Controls.Add(Me.LblKei)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me.LblYear)
        Me.Controls.Add(Me.LblMonth)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gvList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(311, 295)
        Me.MinimizeBox = False
        Me.Name = "S_hyou2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～総括表の作成（一括入力）～"
        Me.Controls.SetChildIndex(Me.gvList, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me._Label1_0, 0)
        Me.Controls.SetChildIndex(Me._Label1_2, 0)
        Me.Controls.SetChildIndex(Me._Label1_1, 0)
        Me.Controls.SetChildIndex(Me._Label1_5, 0)
        Me.Controls.SetChildIndex(Me._Label1_3, 0)
        Me.Controls.SetChildIndex(Me.LblMonth, 0)
        Me.Controls.SetChildIndex(Me.LblYear, 0)
        Me.Controls.SetChildIndex(Me._Label1_4, 0)
        Me.Controls.SetChildIndex(Me._Label1_6, 0)
        Me.Controls.SetChildIndex(Me._Label1_7, 0)
        Me.Controls.SetChildIndex(Me.LblKei, 0)
        Me.Controls.SetChildIndex(Me._Label1_9, 0)
        Me.Controls.SetChildIndex(Me._Txtdetail_2, 0)
        Me.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.Controls.SetChildIndex(Me.cmdReturn, 0)
        Me.Controls.SetChildIndex(Me._Txtdetail_3, 0)
        Me.Controls.SetChildIndex(Me._Txtdetail_4, 0)
        Me.Controls.SetChildIndex(Me.CmbKounyu, 0)
        Me.Controls.SetChildIndex(Me.CmdInsert, 0)
        Me.Controls.SetChildIndex(Me._Txtdetail_0, 0)
        Me.Controls.SetChildIndex(Me.CmdDelete, 0)
        Me.Controls.SetChildIndex(Me.CmbSinki, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.CmbGroup, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Txtdetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As S_hyou2
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As S_hyou2
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New S_hyou2()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As S_hyou2)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

End Class
