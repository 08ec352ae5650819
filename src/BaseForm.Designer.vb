<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents pnlSize As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pnlSize = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.TabIndex = 0
        '
        'pnlSize
        '
        Me.pnlSize.Name = "pnlSize"
        Me.pnlSize.Size = New System.Drawing.Size(1, 1)
        Me.pnlSize.TabIndex = 0
        '
        'BaseForm
        '
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.pnlSize)
        Me.Name = "BaseForm"
        Me.ResumeLayout(False)

    End Sub

End Class
