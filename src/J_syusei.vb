Option Strict Off
Option Explicit On

Friend Class J_syusei
    Inherits KokuA42System.BaseForm
    '事業所情報の修正画面（J_List が SSNo に入れた SEQ_登録番号 の事業所）

    Private Shared m_vb6FormDefInstance As J_syusei
    ''' <summary>
    ''' While True, the constructor takes the instance being built as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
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
        ' Indexes 1 to 5 line up with J_shinki.FieldName, which Load and CmdUpdate share.
        TxtDetail = New TextBox() {Nothing, _TxtDetail_1, _TxtDetail_2, _TxtDetail_3, _TxtDetail_4, _TxtDetail_5}
    End Sub

    'TxtDetail(1～5)：登録番号、名称、所在地、電話番号、直近供給先
    Private TxtDetail() As TextBox

    Public Shared Property DefInstance() As J_syusei
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New J_syusei()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As J_syusei)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    '読み込んだときの登録番号（変えたときだけ登録番号を検査する）
    Private OldNo As String

    ''' <summary>
    ''' Opens the t_登録番号一覧 row whose SEQ_登録番号 equals SSNo. Load reads it, and CmdUpdate edits it
    ''' after reopening it.
    ''' </summary>
    Private Function OpenJigyosyo() As DAO.Recordset
        Dim qd As DAO.QueryDef
        qd = DB.CreateQueryDef("", "PARAMETERS pSeq Long; SELECT * FROM t_登録番号一覧 WHERE t_登録番号一覧.SEQ_登録番号=[pSeq];")
        qd.Parameters("pSeq").Value = SSNo
        Return qd.OpenRecordset()
    End Function

    Private Sub J_syusei_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rs As DAO.Recordset
        Dim i As Short

        rs = OpenJigyosyo()
        For i = 1 To 5
            ' DBNull.ToString gives an empty string, so Null fields show as blank boxes.
            TxtDetail(i).Text = rs.Fields(J_shinki.FieldName(i)).Value.ToString
        Next
        CmbKubun.Text = rs.Fields("二者三者の別").Value.ToString
        ' The number is saved after the boxes are filled, so it holds the stored value that
        ' CmdUpdate compares against.
        OldNo = TxtDetail(1).Text
        rs.Close()
        rs = Nothing
    End Sub

    Private Sub CmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpdate.Click
        Dim rs As DAO.Recordset
        Dim i As Short

        If MsgBox("表示されている事業所の内容を修正します。" & vbLf & "よろしいですか？", MsgBoxStyle.YesNo, "登録番号の内容の修正") = MsgBoxResult.No Then Exit Sub

        ' The number is checked only if it was changed; an unchanged number gets only the field
        ' checks. Passing SSNo keeps the row's own number from counting as a duplicate.
        If Not J_shinki.CheckInput(TxtDetail, CmbKubun, TxtDetail(1).Text <> OldNo, SSNo) Then Exit Sub

        ' A fresh recordset is opened for the same row, put into Edit mode and committed with
        ' Update.
        rs = OpenJigyosyo()
        rs.Edit()
        For i = 1 To 5
            rs.Fields(J_shinki.FieldName(i)).Value = TxtDetail(i).Text
        Next
        ' 系列名 is worked out again, so a changed 元売 code updates it.
        rs.Fields("系列名").Value = J_shinki.GetKeiretsu(TxtDetail(1).Text)
        rs.Fields("二者三者の別").Value = CmbKubun.Text
        rs.Update()
        rs.Close()
        rs = Nothing

        MsgBox("事業所情報の修正が終了しました。" & vbCr & "事業所一覧に戻ります。")
        Me.Close()
    End Sub

    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Dim qd As DAO.QueryDef

        If MsgBox("表示されている事業所を削除します。" & vbLf & "よろしいですか？", MsgBoxStyle.YesNo, "事業所情報の削除") = MsgBoxResult.No Then Exit Sub

        ' Removes just the row with this SEQ_登録番号, after the Yes above.
        qd = DB.CreateQueryDef("", "PARAMETERS pSeq Long; DELETE * FROM t_登録番号一覧 WHERE t_登録番号一覧.SEQ_登録番号=[pSeq];")
        qd.Parameters("pSeq").Value = SSNo
        qd.Execute()
        qd = Nothing

        MsgBox("事業所情報の削除が終了しました。" & vbCr & "事業所一覧に戻ります。")
        ' Closing raises J_syusei_Closed, which shows the list again.
        Me.Close()
    End Sub

    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        ' No question is asked here, so any unsaved edits are dropped.
        Me.Close()
    End Sub

    Private Sub J_syusei_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        '閉じた後は一覧を開き直す（Load で再読込される）
        J_List.DefInstance.Show()
    End Sub

End Class
