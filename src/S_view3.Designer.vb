<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S_view3
    Inherits KokuA42System.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbTest = New System.Windows.Forms.CheckBox()
        Me.cbZenseki = New System.Windows.Forms.CheckBox()
        Me.cbHanbai = New System.Windows.Forms.CheckBox()
        Me.cbMotouri = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbKenseki = New System.Windows.Forms.CheckBox()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(352, 6)
        Me.lblVersion.Size = New System.Drawing.Size(112, 14)
        Me.lblVersion.Text = "Version: 14.0.25420.1"
        '
        'pnlSize
        '
        Me.pnlSize.Location = New System.Drawing.Point(56, 5)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbTest)
        Me.Panel1.Controls.Add(Me.cbZenseki)
        Me.Panel1.Controls.Add(Me.cbHanbai)
        Me.Panel1.Controls.Add(Me.cbMotouri)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbKenseki)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 44)
        Me.Panel1.TabIndex = 3
        '
        'cbTest
        '
        Me.cbTest.AutoSize = True
        Me.cbTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbTest.Location = New System.Drawing.Point(569, 12)
        Me.cbTest.Name = "cbTest"
        Me.cbTest.Size = New System.Drawing.Size(75, 20)
        Me.cbTest.TabIndex = 5
        Me.cbTest.Text = "確認用"
        Me.cbTest.UseVisualStyleBackColor = True
        '
        'cbZenseki
        '
        Me.cbZenseki.AutoSize = True
        Me.cbZenseki.Checked = True
        Me.cbZenseki.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbZenseki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbZenseki.Location = New System.Drawing.Point(155, 12)
        Me.cbZenseki.Name = "cbZenseki"
        Me.cbZenseki.Size = New System.Drawing.Size(91, 20)
        Me.cbZenseki.TabIndex = 4
        Me.cbZenseki.Text = "全石協控"
        Me.cbZenseki.UseVisualStyleBackColor = True
        '
        'cbHanbai
        '
        Me.cbHanbai.AutoSize = True
        Me.cbHanbai.Checked = True
        Me.cbHanbai.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHanbai.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbHanbai.Location = New System.Drawing.Point(451, 12)
        Me.cbHanbai.Name = "cbHanbai"
        Me.cbHanbai.Size = New System.Drawing.Size(107, 20)
        Me.cbHanbai.TabIndex = 3
        Me.cbHanbai.Text = "販売業者控"
        Me.cbHanbai.UseVisualStyleBackColor = True
        '
        'cbMotouri
        '
        Me.cbMotouri.AutoSize = True
        Me.cbMotouri.Checked = True
        Me.cbMotouri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMotouri.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbMotouri.Location = New System.Drawing.Point(344, 12)
        Me.cbMotouri.Name = "cbMotouri"
        Me.cbMotouri.Size = New System.Drawing.Size(107, 20)
        Me.cbMotouri.TabIndex = 2
        Me.cbMotouri.Text = "元売会社控"
        Me.cbMotouri.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "印刷【４枚複写】"
        '
        'cbKenseki
        '
        Me.cbKenseki.AutoSize = True
        Me.cbKenseki.Checked = True
        Me.cbKenseki.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbKenseki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbKenseki.Location = New System.Drawing.Point(247, 12)
        Me.cbKenseki.Name = "cbKenseki"
        Me.cbKenseki.Size = New System.Drawing.Size(91, 20)
        Me.cbKenseki.TabIndex = 0
        Me.cbKenseki.Text = "県石協控"
        Me.cbKenseki.UseVisualStyleBackColor = True
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 44)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(672, 329)
        Me.ReportViewer1.TabIndex = 4
        '
        'S_view3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(672, 373)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "S_view3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～総括表(明細）印刷プレビュー～"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.ReportViewer1, 0)
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cbTest As CheckBox
    Friend WithEvents cbZenseki As CheckBox
    Friend WithEvents cbHanbai As CheckBox
    Friend WithEvents cbMotouri As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cbKenseki As CheckBox
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
