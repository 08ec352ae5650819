<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents LblTitle As System.Windows.Forms.Label
    Public WithEvents CmdEnd As System.Windows.Forms.Button
    Public WithEvents CmdFMain As System.Windows.Forms.Button
    Public WithEvents CmdJList As System.Windows.Forms.Button
    Public WithEvents CmdKList As System.Windows.Forms.Button
    Public WithEvents CmdSHyou As System.Windows.Forms.Button
    Public WithEvents CmdSPrint As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.CmdEnd = New System.Windows.Forms.Button()
        Me.CmdFMain = New System.Windows.Forms.Button()
        Me.CmdJList = New System.Windows.Forms.Button()
        Me.CmdKList = New System.Windows.Forms.Button()
        Me.CmdSHyou = New System.Windows.Forms.Button()
        Me.CmdSPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(12, 436)
        Me.lblVersion.Size = New System.Drawing.Size(131, 15)
        Me.lblVersion.Text = "Version: 4.0"
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(12, 15)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(496, 30)
        Me.LblTitle.TabIndex = 0
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmdEnd
        '
        Me.CmdEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdEnd.Location = New System.Drawing.Point(110, 370)
        Me.CmdEnd.Name = "CmdEnd"
        Me.CmdEnd.Size = New System.Drawing.Size(300, 40)
        Me.CmdEnd.TabIndex = 9
        Me.CmdEnd.Text = "終了"
        '
        'CmdFMain
        '
        Me.CmdFMain.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdFMain.Location = New System.Drawing.Point(110, 70)
        Me.CmdFMain.Name = "CmdFMain"
        Me.CmdFMain.Size = New System.Drawing.Size(300, 40)
        Me.CmdFMain.TabIndex = 1
        Me.CmdFMain.Text = "データのダウンロード・アップロード"
        'CmdJList
        '
        Me.CmdJList.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdJList.Location = New System.Drawing.Point(110, 120)
        Me.CmdJList.Name = "CmdJList"
        Me.CmdJList.Size = New System.Drawing.Size(300, 40)
        Me.CmdJList.TabIndex = 2
        Me.CmdJList.Text = "事業所情報"
        'CmdKList
        '
        Me.CmdKList.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdKList.Location = New System.Drawing.Point(110, 170)
        Me.CmdKList.Name = "CmdKList"
        Me.CmdKList.Size = New System.Drawing.Size(300, 40)
        Me.CmdKList.TabIndex = 3
        Me.CmdKList.Text = "購入者情報"
        '
        'CmdSHyou
        '
        Me.CmdSHyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSHyou.Location = New System.Drawing.Point(110, 220)
        Me.CmdSHyou.Name = "CmdSHyou"
        Me.CmdSHyou.Size = New System.Drawing.Size(300, 40)
        Me.CmdSHyou.TabIndex = 4
        Me.CmdSHyou.Text = "総括表の作成"
        'CmdSPrint
        '
        Me.CmdSPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSPrint.Location = New System.Drawing.Point(110, 270)
        Me.CmdSPrint.Name = "CmdSPrint"
        Me.CmdSPrint.Size = New System.Drawing.Size(300, 40)
        Me.CmdSPrint.TabIndex = 5
        Me.CmdSPrint.Text = "総括表の印刷"
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(520, 460)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.CmdEnd)
        Me.Controls.Add(Me.CmdFMain)
        Me.Controls.Add(Me.CmdJList)
        Me.Controls.Add(Me.CmdKList)
        Me.Controls.Add(Me.CmdSHyou)
        Me.Controls.Add(Me.CmdSPrint)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.Name = "MainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～メインメニュー～"
        Me.ResumeLayout(False)

    End Sub

End Class
