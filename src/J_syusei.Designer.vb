<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class J_syusei
    Inherits KokuA42System.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents _TxtDetail_1 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_2 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_3 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_4 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDetail_5 As System.Windows.Forms.TextBox
    Public WithEvents CmbKubun As System.Windows.Forms.ComboBox
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents CmdUpdate As System.Windows.Forms.Button
    Private WithEvents cmdReturn As System.Windows.Forms.Button
    Private WithEvents CmdDelete As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._TxtDetail_1 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_2 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_3 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_4 = New System.Windows.Forms.TextBox()
        Me._TxtDetail_5 = New System.Windows.Forms.TextBox()
        Me.CmbKubun = New System.Windows.Forms.ComboBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdUpdate = New System.Windows.Forms.Button()
        Me.cmdReturn = New System.Windows.Forms.Button()
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(480, 7)
        Me.lblVersion.Size = New System.Drawing.Size(131, 15)
        Me.lblVersion.Text = "Version: 14.0.25420.1"
        '
        '_TxtDetail_1
        '
        Me._TxtDetail_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._TxtDetail_1.Location = New System.Drawing.Point(110, 40)
        Me._TxtDetail_1.Name = "_TxtDetail_1"
        Me._TxtDetail_1.Size = New System.Drawing.Size(150, 22)
        Me._TxtDetail_1.TabIndex = 1
        '
        '_TxtDetail_2
        '
        Me._TxtDetail_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._TxtDetail_2.Location = New System.Drawing.Point(110, 80)
        Me._TxtDetail_2.Name = "_TxtDetail_2"
        Me._TxtDetail_2.Size = New System.Drawing.Size(505, 22)
        Me._TxtDetail_2.TabIndex = 2
        '
        '_TxtDetail_3
        '
        Me._TxtDetail_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._TxtDetail_3.Location = New System.Drawing.Point(110, 120)
        Me._TxtDetail_3.Name = "_TxtDetail_3"
        Me._TxtDetail_3.Size = New System.Drawing.Size(505, 22)
        Me._TxtDetail_3.TabIndex = 3
        '
        '_TxtDetail_4
        '
        Me._TxtDetail_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._TxtDetail_4.Location = New System.Drawing.Point(110, 160)
        Me._TxtDetail_4.Name = "_TxtDetail_4"
        Me._TxtDetail_4.Size = New System.Drawing.Size(150, 22)
        Me._TxtDetail_4.TabIndex = 4
        '
        '_TxtDetail_5
        '
        Me._TxtDetail_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._TxtDetail_5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._TxtDetail_5.Location = New System.Drawing.Point(110, 200)
        Me._TxtDetail_5.Name = "_TxtDetail_5"
        Me._TxtDetail_5.Size = New System.Drawing.Size(505, 22)
        Me._TxtDetail_5.TabIndex = 5
        '
        'CmbKubun
        '
        Me.CmbKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKubun.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbKubun.Items.AddRange(New Object() {"二者", "三者", "四者"})
        Me.CmbKubun.Location = New System.Drawing.Point(110, 240)
        Me.CmbKubun.Name = "CmbKubun"
        Me.CmbKubun.Size = New System.Drawing.Size(100, 23)
        Me.CmbKubun.TabIndex = 6
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_1.Location = New System.Drawing.Point(8, 44)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.TabIndex = 11
        Me._Label1_1.Text = "登録番号"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_2.Location = New System.Drawing.Point(8, 84)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.TabIndex = 12
        Me._Label1_2.Text = "名　　称"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_3.Location = New System.Drawing.Point(8, 124)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.TabIndex = 13
        Me._Label1_3.Text = "所 在 地"
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_4.Location = New System.Drawing.Point(8, 164)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.TabIndex = 14
        Me._Label1_4.Text = "電話番号"
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_5.Location = New System.Drawing.Point(8, 204)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.TabIndex = 15
        Me._Label1_5.Text = "直近供給先"
        '
        '_Label1_6
        '
        Me._Label1_6.AutoSize = True
        Me._Label1_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_6.Location = New System.Drawing.Point(8, 244)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.TabIndex = 16
        Me._Label1_6.Text = "二者三者の別"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "事業所情報の修正"
        '
        'CmdUpdate
        '
        Me.CmdUpdate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdUpdate.Location = New System.Drawing.Point(386, 290)
        Me.CmdUpdate.Name = "CmdUpdate"
        Me.CmdUpdate.Size = New System.Drawing.Size(104, 31)
        Me.CmdUpdate.TabIndex = 7
        Me.CmdUpdate.Text = "修　　正"
        '
        'cmdReturn
        '
        Me.cmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReturn.Location = New System.Drawing.Point(512, 290)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(104, 31)
        Me.cmdReturn.TabIndex = 8
        Me.cmdReturn.Text = "戻　　る"
        '
        'CmdDelete
        '
        Me.CmdDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdDelete.Location = New System.Drawing.Point(260, 290)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(104, 31)
        Me.CmdDelete.TabIndex = 9
        Me.CmdDelete.Text = "削　　除"
        '
        'J_syusei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(628, 334)
        Me.Controls.Add(Me._TxtDetail_1)
        Me.Controls.Add(Me._TxtDetail_2)
        Me.Controls.Add(Me._TxtDetail_3)
        Me.Controls.Add(Me._TxtDetail_4)
        Me.Controls.Add(Me._TxtDetail_5)
        Me.Controls.Add(Me.CmbKubun)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmdUpdate)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.CmdDelete)
        Me.MinimizeBox = False
        Me.Name = "J_syusei"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～事業所情報～"
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
