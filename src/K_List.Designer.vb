<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_List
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdPrint As System.Windows.Forms.Button
    Public WithEvents CmdDetail As System.Windows.Forms.Button
    Public WithEvents cmdReturn As System.Windows.Forms.Button
    Public WithEvents CmdNew As System.Windows.Forms.Button
    Friend WithEvents gvList As System.Windows.Forms.DataGridView
    Public WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdDetail = New System.Windows.Forms.Button()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gvList = New System.Windows.Forms.DataGridView()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'CmdPrint
        '
        Me.CmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPrint.Location = New System.Drawing.Point(436, 458)
        Me.CmdPrint.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPrint.Size = New System.Drawing.Size(102, 30)
        Me.CmdPrint.TabIndex = 5
        Me.CmdPrint.Text = "印刷"
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'CmdDetail
        '
        Me.CmdDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdDetail.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDetail.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDetail.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdDetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDetail.Location = New System.Drawing.Point(672, 458)
        Me.CmdDetail.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdDetail.Name = "CmdDetail"
        Me.CmdDetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDetail.Size = New System.Drawing.Size(102, 30)
        Me.CmdDetail.TabIndex = 4
        Me.CmdDetail.Text = "修正"
        Me.CmdDetail.UseVisualStyleBackColor = False
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturn.Location = New System.Drawing.Point(790, 458)
        Me.cmdReturn.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturn.Size = New System.Drawing.Size(87, 31)
        Me.cmdReturn.TabIndex = 2
        Me.cmdReturn.Text = "戻る"
        Me.cmdReturn.UseVisualStyleBackColor = False
        '
        'CmdNew
        '
        Me.CmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNew.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNew.Location = New System.Drawing.Point(554, 458)
        Me.CmdNew.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNew.Size = New System.Drawing.Size(102, 30)
        Me.CmdNew.TabIndex = 1
        Me.CmdNew.Text = "新規"
        Me.CmdNew.UseVisualStyleBackColor = False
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
        Me.Label2.Size = New System.Drawing.Size(149, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "購入者情報一覧"
        '
        'gvList
        '
        Me.gvList.AllowUserToAddRows = False
        Me.gvList.AllowUserToDeleteRows = False
        Me.gvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvList.Location = New System.Drawing.Point(16, 37)
        Me.gvList.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gvList.Name = "gvList"
        Me.gvList.ReadOnly = True
        Me.gvList.RowTemplate.Height = 24
        Me.gvList.Size = New System.Drawing.Size(858, 407)
        Me.gvList.TabIndex = 1
        '
        'K_List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(886, 497)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.CmdDetail)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.CmdNew)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gvList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(311, 295)
        Me.MinimizeBox = False
        Me.Name = "K_List"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～購入者情報一覧～"
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.gvList, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.CmdNew, 0)
        Me.Controls.SetChildIndex(Me.cmdReturn, 0)
        Me.Controls.SetChildIndex(Me.CmdDetail, 0)
        Me.Controls.SetChildIndex(Me.CmdPrint, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
