<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_shinki
    Inherits KokuA42System.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _TxtDetail_7 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_6 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_5 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_4 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_3 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_2 As System.Windows.Forms.TextBox
    Private WithEvents cmdReturn As System.Windows.Forms.Button
    Private WithEvents CmdNew As System.Windows.Forms.Button
    Public WithEvents _TxtDetail_1 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_9 As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents TxtDetail As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents btn_group As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._TxtDetail_7 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_6 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_5 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_4 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_3 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_2 = New System.Windows.Forms.TextBox()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me._TxtDetail_1 = New System.Windows.Forms.TextBox()
        Me._Label1_9 = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TxtDetail = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn_group = New System.Windows.Forms.Button()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(100, 7)
        Me.lblVersion.Size = New System.Drawing.Size(112, 14)
        Me.lblVersion.Text = "Version: 14.0.25420.1"
        '
        'pnlSize
        '
        Me.pnlSize.Location = New System.Drawing.Point(42, 4)
        '
        '_TxtDetail_7
        '
        Me._TxtDetail_7.AcceptsReturn = True
        Me._TxtDetail_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TxtDetail_7.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_7.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.TxtDetail.SetIndex(Me._TxtDetail_7, CType(7, Short))
        Me._TxtDetail_7.Location = New System.Drawing.Point(84, 80)
        Me._TxtDetail_7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_7.MaxLength = 0
        Me._TxtDetail_7.Name = "_TxtDetail_7"
        Me._TxtDetail_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_7.Size = New System.Drawing.Size(531, 22)
        Me._TxtDetail_7.TabIndex = 2
        Me._TxtDetail_7.Text = "Text1"
        '
        '_TxtDetail_6
        '
        Me._TxtDetail_6.AcceptsReturn = True
        Me._TxtDetail_6.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDetail.SetIndex(Me._TxtDetail_6, CType(6, Short))
        Me._TxtDetail_6.Location = New System.Drawing.Point(302, 160)
        Me._TxtDetail_6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_6.MaxLength = 0
        Me._TxtDetail_6.Name = "_TxtDetail_6"
        Me._TxtDetail_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_6.Size = New System.Drawing.Size(78, 22)
        Me._TxtDetail_6.TabIndex = 6
        Me._TxtDetail_6.Text = "Text1"
        '
        '_TxtDetail_5
        '
        Me._TxtDetail_5.AcceptsReturn = True
        Me._TxtDetail_5.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDetail.SetIndex(Me._TxtDetail_5, CType(5, Short))
        Me._TxtDetail_5.Location = New System.Drawing.Point(194, 160)
        Me._TxtDetail_5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_5.MaxLength = 0
        Me._TxtDetail_5.Name = "_TxtDetail_5"
        Me._TxtDetail_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_5.Size = New System.Drawing.Size(78, 22)
        Me._TxtDetail_5.TabIndex = 5
        Me._TxtDetail_5.Text = "Text1"
        '
        '_TxtDetail_4
        '
        Me._TxtDetail_4.AcceptsReturn = True
        Me._TxtDetail_4.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtDetail.SetIndex(Me._TxtDetail_4, CType(4, Short))
        Me._TxtDetail_4.Location = New System.Drawing.Point(84, 200)
        Me._TxtDetail_4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_4.MaxLength = 0
        Me._TxtDetail_4.Name = "_TxtDetail_4"
        Me._TxtDetail_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_4.Size = New System.Drawing.Size(279, 22)
        Me._TxtDetail_4.TabIndex = 7
        Me._TxtDetail_4.Text = "Text1"
        '
        '_TxtDetail_3
        '
        Me._TxtDetail_3.AcceptsReturn = True
        Me._TxtDetail_3.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtDetail.SetIndex(Me._TxtDetail_3, CType(3, Short))
        Me._TxtDetail_3.Location = New System.Drawing.Point(84, 160)
        Me._TxtDetail_3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_3.MaxLength = 0
        Me._TxtDetail_3.Name = "_TxtDetail_3"
        Me._TxtDetail_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_3.Size = New System.Drawing.Size(78, 22)
        Me._TxtDetail_3.TabIndex = 4
        Me._TxtDetail_3.Text = "Text1"
        '
        '_TxtDetail_2
        '
        Me._TxtDetail_2.AcceptsReturn = True
        Me._TxtDetail_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TxtDetail_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtDetail.SetIndex(Me._TxtDetail_2, CType(2, Short))
        Me._TxtDetail_2.Location = New System.Drawing.Point(84, 120)
        Me._TxtDetail_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_2.MaxLength = 0
        Me._TxtDetail_2.Name = "_TxtDetail_2"
        Me._TxtDetail_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_2.Size = New System.Drawing.Size(531, 22)
        Me._TxtDetail_2.TabIndex = 3
        Me._TxtDetail_2.Text = "Text1"
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Location = New System.Drawing.Point(512, 392)
        Me.cmdReturn.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(104, 31)
        Me.cmdReturn.TabIndex = 9
        Me.cmdReturn.Text = "戻　　る"
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'CmdNew
        '
        Me.CmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNew.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNew.Location = New System.Drawing.Point(386, 392)
        Me.CmdNew.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNew.Size = New System.Drawing.Size(102, 30)
        Me.CmdNew.TabIndex = 8
        Me.CmdNew.Text = "新規登録"
        Me.CmdNew.UseVisualStyleBackColor = False
        '
        '_TxtDetail_1
        '
        Me._TxtDetail_1.AcceptsReturn = True
        Me._TxtDetail_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TxtDetail_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDetail_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDetail_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtDetail_1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtDetail.SetIndex(Me._TxtDetail_1, CType(1, Short))
        Me._TxtDetail_1.Location = New System.Drawing.Point(84, 40)
        Me._TxtDetail_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me._TxtDetail_1.MaxLength = 0
        Me._TxtDetail_1.Name = "_TxtDetail_1"
        Me._TxtDetail_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDetail_1.Size = New System.Drawing.Size(531, 22)
        Me._TxtDetail_1.TabIndex = 1
        Me._TxtDetail_1.Text = "Text1"
        '
        '_Label1_9
        '
        Me._Label1_9.AutoSize = True
        Me._Label1_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_9, CType(9, Short))
        Me._Label1_9.Location = New System.Drawing.Point(8, 84)
        Me._Label1_9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(47, 15)
        Me._Label1_9.TabIndex = 18
        Me._Label1_9.Text = "ﾌﾘｶﾞﾅ"
        '
        '_Label1_7
        '
        Me._Label1_7.AutoSize = True
        Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
        Me._Label1_7.Location = New System.Drawing.Point(278, 168)
        Me._Label1_7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(23, 15)
        Me._Label1_7.TabIndex = 17
        Me._Label1_7.Text = "－"
        '
        '_Label1_6
        '
        Me._Label1_6.AutoSize = True
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Location = New System.Drawing.Point(168, 168)
        Me._Label1_6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(23, 15)
        Me._Label1_6.TabIndex = 16
        Me._Label1_6.Text = "－"
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(8, 224)
        Me._Label1_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(55, 15)
        Me._Label1_5.TabIndex = 15
        Me._Label1_5.Text = "組合名"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(8, 208)
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(55, 15)
        Me._Label1_1.TabIndex = 14
        Me._Label1_1.Text = "漁協等"
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(8, 192)
        Me._Label1_4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(71, 15)
        Me._Label1_4.TabIndex = 13
        Me._Label1_4.Text = "所属農林"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(8, 164)
        Me._Label1_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(71, 15)
        Me._Label1_3.TabIndex = 12
        Me._Label1_3.Text = "電話番号"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 124)
        Me._Label1_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(55, 15)
        Me._Label1_2.TabIndex = 11
        Me._Label1_2.Text = "所在地"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 44)
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(55, 15)
        Me._Label1_0.TabIndex = 10
        Me._Label1_0.Text = "氏　名"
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
        Me.Label2.Size = New System.Drawing.Size(209, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "購入者情報の新規登録"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 280)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "グループ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 260)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "登録"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Location = New System.Drawing.Point(84, 256)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(354, 129)
        Me.ListView1.TabIndex = 28
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "グループ番号"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "グループ名"
        Me.ColumnHeader2.Width = 252
        '
        'btn_group
        '
        Me.btn_group.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_group.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_group.ForeColor = System.Drawing.Color.Blue
        Me.btn_group.Location = New System.Drawing.Point(446, 256)
        Me.btn_group.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_group.Name = "btn_group"
        Me.btn_group.Size = New System.Drawing.Size(168, 32)
        Me.btn_group.TabIndex = 27
        Me.btn_group.Text = "グループ登録／解除"
        Me.btn_group.UseVisualStyleBackColor = False
        '
        'K_shinki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(628, 434)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btn_group)
        Me.Controls.Add(Me._TxtDetail_7)
        Me.Controls.Add(Me._TxtDetail_6)
        Me.Controls.Add(Me._TxtDetail_5)
        Me.Controls.Add(Me._TxtDetail_4)
        Me.Controls.Add(Me._TxtDetail_3)
        Me.Controls.Add(Me._TxtDetail_2)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.CmdNew)
        Me.Controls.Add(Me._TxtDetail_1)
        Me.Controls.Add(Me._Label1_9)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(311, 295)
        Me.MinimizeBox = False
        Me.Name = "K_shinki"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～購入者の新規登録～"
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me._Label1_0, 0)
        Me.Controls.SetChildIndex(Me._Label1_2, 0)
        Me.Controls.SetChildIndex(Me._Label1_3, 0)
        Me.Controls.SetChildIndex(Me._Label1_4, 0)
        Me.Controls.SetChildIndex(Me._Label1_1, 0)
        Me.Controls.SetChildIndex(Me._Label1_5, 0)
        Me.Controls.SetChildIndex(Me._Label1_6, 0)
        Me.Controls.SetChildIndex(Me._Label1_7, 0)
        Me.Controls.SetChildIndex(Me._Label1_9, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_1, 0)
        Me.Controls.SetChildIndex(Me.CmdNew, 0)
        Me.Controls.SetChildIndex(Me.cmdReturn, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_2, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_3, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_4, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_5, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_6, 0)
        Me.Controls.SetChildIndex(Me._TxtDetail_7, 0)
        Me.Controls.SetChildIndex(Me.btn_group, 0)
        Me.Controls.SetChildIndex(Me.ListView1, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
