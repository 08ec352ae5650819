<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S_hyou
    Inherits BaseForm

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents CmbTouroku As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents NudYear As System.Windows.Forms.NumericUpDown
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents NudMonth As System.Windows.Forms.NumericUpDown
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents CmdOpen As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents LblYear As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents LblMonth As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents CmbGroup As System.Windows.Forms.ComboBox
    Public WithEvents CmdSinki As System.Windows.Forms.Button
    Friend WithEvents gvList As System.Windows.Forms.DataGridView
    Public WithEvents CmdIkkatsu As System.Windows.Forms.Button
    Public WithEvents CmdGroup As System.Windows.Forms.Button
    Public WithEvents CmdMeisai As System.Windows.Forms.Button
    Public WithEvents CmdPrint As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents cmdReturn As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbTouroku = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NudYear = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NudMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmdOpen = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblYear = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblMonth = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbGroup = New System.Windows.Forms.ComboBox()
        Me.CmdSinki = New System.Windows.Forms.Button()
        Me.gvList = New System.Windows.Forms.DataGridView()
        Me.CmdIkkatsu = New System.Windows.Forms.Button()
        Me.CmdGroup = New System.Windows.Forms.Button()
        Me.CmdMeisai = New System.Windows.Forms.Button()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.cmdReturn = New System.Windows.Forms.Button()
        CType(Me.NudYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(150, 7)
        Me.lblVersion.Size = New System.Drawing.Size(112, 14)
        Me.lblVersion.Text = "Version: 14.0.25420.1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "総括表の作成"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "事業所"
        '
        'CmbTouroku
        '
        Me.CmbTouroku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTouroku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTouroku.Location = New System.Drawing.Point(84, 44)
        Me.CmbTouroku.Name = "CmbTouroku"
        Me.CmbTouroku.Size = New System.Drawing.Size(420, 23)
        Me.CmbTouroku.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "作成年月"
        '
        'NudYear
        '
        Me.NudYear.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NudYear.Location = New System.Drawing.Point(84, 76)
        Me.NudYear.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.NudYear.Minimum = New Decimal(New Integer() {1989, 0, 0, 0})
        Me.NudYear.Name = "NudYear"
        Me.NudYear.Size = New System.Drawing.Size(64, 22)
        Me.NudYear.TabIndex = 4
        Me.NudYear.Value = New Decimal(New Integer() {1989, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(150, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "年"
        '
        'NudMonth
        '
        Me.NudMonth.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NudMonth.Location = New System.Drawing.Point(176, 76)
        Me.NudMonth.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NudMonth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudMonth.Name = "NudMonth"
        Me.NudMonth.Size = New System.Drawing.Size(44, 22)
        Me.NudMonth.TabIndex = 6
        Me.NudMonth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(222, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "月"
        '
        'CmdOpen
        '
        Me.CmdOpen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdOpen.Location = New System.Drawing.Point(260, 72)
        Me.CmdOpen.Name = "CmdOpen"
        Me.CmdOpen.Size = New System.Drawing.Size(86, 28)
        Me.CmdOpen.TabIndex = 8
        Me.CmdOpen.Text = "開　く"
        Me.CmdOpen.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(386, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "作成月"
        '
        'LblYear
        '
        Me.LblYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblYear.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblYear.Location = New System.Drawing.Point(446, 9)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.Size = New System.Drawing.Size(60, 22)
        Me.LblYear.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(513, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "年"
        '
        'LblMonth
        '
        Me.LblMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMonth.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMonth.Location = New System.Drawing.Point(540, 9)
        Me.LblMonth.Name = "LblMonth"
        Me.LblMonth.Size = New System.Drawing.Size(44, 22)
        Me.LblMonth.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(588, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 15)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "月"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "グループ"
        '
        'CmbGroup
        '
        Me.CmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGroup.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbGroup.Location = New System.Drawing.Point(84, 112)
        Me.CmbGroup.Name = "CmbGroup"
        Me.CmbGroup.Size = New System.Drawing.Size(204, 23)
        Me.CmbGroup.TabIndex = 15
        '
        'CmdSinki
        '
        Me.CmdSinki.Enabled = False
        Me.CmdSinki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSinki.Location = New System.Drawing.Point(307, 109)
        Me.CmdSinki.Name = "CmdSinki"
        Me.CmdSinki.Size = New System.Drawing.Size(189, 28)
        Me.CmdSinki.TabIndex = 16
        Me.CmdSinki.Text = "購入者情報の新規入力"
        Me.CmdSinki.UseVisualStyleBackColor = False
        '
        'gvList
        '
        Me.gvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvList.Enabled = False
        Me.gvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvList.Location = New System.Drawing.Point(8, 146)
        Me.gvList.Name = "gvList"
        Me.gvList.RowTemplate.Height = 24
        Me.gvList.Size = New System.Drawing.Size(606, 290)
        Me.gvList.TabIndex = 17
        '
        'CmdIkkatsu
        '
        Me.CmdIkkatsu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdIkkatsu.Enabled = False
        Me.CmdIkkatsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdIkkatsu.Location = New System.Drawing.Point(8, 448)
        Me.CmdIkkatsu.Name = "CmdIkkatsu"
        Me.CmdIkkatsu.Size = New System.Drawing.Size(102, 30)
        Me.CmdIkkatsu.TabIndex = 18
        Me.CmdIkkatsu.Text = "一括入力"
        Me.CmdIkkatsu.UseVisualStyleBackColor = False
        '
        'CmdGroup
        '
        Me.CmdGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdGroup.Enabled = False
        Me.CmdGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdGroup.Location = New System.Drawing.Point(116, 448)
        Me.CmdGroup.Name = "CmdGroup"
        Me.CmdGroup.Size = New System.Drawing.Size(120, 30)
        Me.CmdGroup.TabIndex = 21
        Me.CmdGroup.Text = "グループの作成"
        Me.CmdGroup.UseVisualStyleBackColor = False
        '
        'CmdMeisai
        '
        Me.CmdMeisai.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdMeisai.Enabled = False
        Me.CmdMeisai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdMeisai.Location = New System.Drawing.Point(242, 448)
        Me.CmdMeisai.Name = "CmdMeisai"
        Me.CmdMeisai.Size = New System.Drawing.Size(102, 30)
        Me.CmdMeisai.TabIndex = 22
        Me.CmdMeisai.Text = "明細の作成"
        Me.CmdMeisai.UseVisualStyleBackColor = False
        '
        'CmdPrint
        '
        Me.CmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdPrint.Enabled = False
        Me.CmdPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdPrint.Location = New System.Drawing.Point(350, 448)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(76, 30)
        Me.CmdPrint.TabIndex = 23
        Me.CmdPrint.Text = "印　刷"
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdSave.Enabled = False
        Me.CmdSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSave.Location = New System.Drawing.Point(432, 448)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(85, 30)
        Me.CmdSave.TabIndex = 19
        Me.CmdSave.Text = "作　成"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.Location = New System.Drawing.Point(526, 448)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(87, 30)
        Me.cmdReturn.TabIndex = 20
        Me.cmdReturn.Text = "戻　　る"
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'S_hyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(622, 490)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbTouroku)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NudYear)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NudMonth)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmdOpen)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblYear)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblMonth)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbGroup)
        Me.Controls.Add(Me.CmdSinki)
        Me.Controls.Add(Me.gvList)
        Me.Controls.Add(Me.CmdIkkatsu)
        Me.Controls.Add(Me.CmdGroup)
        Me.Controls.Add(Me.CmdMeisai)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.cmdReturn)
        Me.MinimizeBox = False
        Me.Name = "S_hyou"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～総括表の作成～"
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        CType(Me.NudYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
