Option Strict Off
Option Explicit On

Friend Class J_shinki
    Inherits KokuA42System.BaseForm
    '事業所の新規登録画面

    Private Shared m_vb6FormDefInstance As J_shinki
    ''' <summary>
    ''' While this is True, the constructor registers the instance being built as the default
    ''' instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' An instance created with New outside DefInstance becomes the default only when there is none
    ''' yet and this class declares the program's entry point. A failure while reading the entry
    ''' point is swallowed, and the form is then simply not registered.
    ''' </summary>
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
        ' Slot 0 is left as Nothing so that indexes 1 to 5 line up with FieldName and with the
        ' designer's _TxtDetail_n boxes.
        TxtDetail = New TextBox() {Nothing, _TxtDetail_1, _TxtDetail_2, _TxtDetail_3, _TxtDetail_4, _TxtDetail_5}
    End Sub

    'TxtDetail(1～5)：登録番号、名称、所在地、電話番号、直近供給先
    Private TxtDetail() As TextBox

    Public Shared Property DefInstance() As J_shinki
        Get
            ' A closed form is disposed, so a fresh one is built. Assigning to DefInstance inside
            ' Get sets the value returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New J_shinki()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As J_shinki)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    'TxtDetail(1～5) に対応する t_登録番号一覧 のフィールド
    Friend Shared ReadOnly FieldName() As String = {"", "登録番号", "名称", "所在地", "電話番号", "直近供給先"}

    Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click
        Dim rs As DAO.Recordset
        Dim i As Short

        ' A new entry always gets the full number checks. Seq 0 is passed because there is no row
        ' of its own to leave out of the duplicate search.
        If Not CheckInput(TxtDetail, CmbKubun, True, 0) Then Exit Sub

        rs = DB.OpenRecordset("t_登録番号一覧")
        rs.AddNew()
        For i = 1 To 5
            rs.Fields(FieldName(i)).Value = TxtDetail(i).Text
        Next
        ' 系列名 comes from characters 9 and 10 of the number; it is Null when no 元売 matches.
        rs.Fields("系列名").Value = GetKeiretsu(TxtDetail(1).Text)
        rs.Fields("二者三者の別").Value = CmbKubun.Text
        rs.Update()
        rs.Close()
        rs = Nothing

        MsgBox("新規登録が完了しました。事業所一覧画面へ戻ります", MsgBoxStyle.OkOnly, "新規登録完了")
        ' Closing raises J_shinki_Closed, which brings the list back.
        Me.Close()
    End Sub

    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
        ' Answering No keeps the screen and its input. Yes closes it without saving.
        If MsgBox("新規に入力されたデータは保存されませんがよろしいですか？" & vbLf & "保存する場合は新規登録ボタンをクリックしてください。", MsgBoxStyle.YesNo, "新規入力終了の確認") = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub J_shinki_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        '閉じた後は一覧を開き直す（Load で再読込される）
        J_List.DefInstance.Show()
    End Sub

    ''' <summary>
    ''' F_Main の事業所情報アップロードと同じ検査（登録番号の形式と元売コード、各項目の文字数、
    ''' 二者三者四者の別）と、t_登録番号一覧 に同じ登録番号がないことの確認。登録番号の検査は
    ''' CheckNo のときだけ行う。誤りがあればメッセージを出して False を返す。
    ''' </summary>
    Friend Shared Function CheckInput(ByVal TxtDetail() As TextBox, ByVal CmbKubun As ComboBox, ByVal CheckNo As Boolean, ByVal Seq As Integer) As Boolean
        Dim No As String = TxtDetail(1).Text
        ' For "13-1234-05-1", characters 9 and 10 are "05", so Code is 5.
        Dim Code As Integer = Val(Mid(No, 9, 2))
        Dim Msg As String = ""
        Dim Caption As String = "登録番号（元売コード）エラー"
        Dim Target As Control = TxtDetail(1)
        Dim qd As DAO.QueryDef

        ' When CheckNo is False, every number check is skipped and Msg stays empty for the field
        ' checks below.
        If Not CheckNo Then
        ElseIf Mid(No, 3, 1) <> "-" Or Mid(No, 8, 1) <> "-" Or Mid(No, 11, 1) <> "-" Then
            Msg = "登録番号が規定の形式ではありません。" : Caption = "登録番号エラー"
        ElseIf Val(Mid(No, 1, 2)) < 1 Or Val(Mid(No, 1, 2)) > 47 Then
            Msg = "登録番号（県コード）の数値が違います。" : Caption = "登録番号（県コード）エラー"
        ElseIf Code < 1 Or Code > 15 Or Code = 9 Or Code = 12 Then
            Msg = "登録番号（元売コード）の数値が違います。"
        ElseIf Code = 6 Then
            Msg = "登録番号内（元売コード）の数値６は登録できません。" & Chr(13) & "このコードに該当する元売は、旧（株）ジャパンエナジーです。"
        ElseIf Code = 14 Then
            Msg = "登録番号内（元売コード）の数値１４は登録できません。" & Chr(13) & "このコードに該当する元売は、ＭＯＣです。"
        ElseIf Code = 8 Then
            Msg = "登録番号（元売コード）の数値８は登録できません。" & Chr(13) & "このコードに該当する元売は、旧九州石油（株）です。"
        ElseIf Len(No) <> 12 Then
            Msg = "登録番号の桁数が違います。" : Caption = "登録番号桁オーバー"
        Else
            'アップロードした登録番号には "-A" が付いている
            qd = DB.CreateQueryDef("", "PARAMETERS pNo Text, pSeq Long; SELECT SEQ_登録番号 FROM t_登録番号一覧 WHERE (登録番号=[pNo] OR 登録番号=[pNo] & ""-A"") AND SEQ_登録番号<>[pSeq];")
            qd.Parameters("pNo").Value = No
            qd.Parameters("pSeq").Value = Seq
            ' Any matching row, even one, counts as a duplicate.
            If Not qd.OpenRecordset().EOF Then
                Msg = "この登録番号はすでに登録されています。" : Caption = "登録番号のダブりエラー"
            End If
        End If
        ' Only the first error is reported: field checks run only when the number passed.
        If Msg <> "" Then
        ElseIf Len(TxtDetail(2).Text) > 30 Then
            Msg = "事業所名称が３０文字を越えています。" & Chr(13) & "全角３０文字以内でお願いします。" : Caption = "事業所名称の文字数オーバー" : Target = TxtDetail(2)
        ElseIf Len(TxtDetail(3).Text) > 44 Then
            Msg = "事業所住所が４４文字を越えています。" & Chr(13) & "全角４４文字以内でお願いします。" : Caption = "事業所住所の文字数オーバー" : Target = TxtDetail(3)
        ElseIf Len(TxtDetail(5).Text) > 24 Then
            Msg = "直近供給先が２４文字を越えています。" & Chr(13) & "全角２４文字以内でお願いします。" : Caption = "直近供給先の文字数オーバー" : Target = TxtDetail(5)
        ElseIf CmbKubun.Text <> "二者" And CmbKubun.Text <> "三者" And CmbKubun.Text <> "四者" Then
            Msg = "二者、三者、四者以外の言葉が入っています。" : Caption = "二者三者四者の別エラー" : Target = CmbKubun
        End If

        If Msg <> "" Then
            MsgBox(Msg & Chr(13) & "ご確認ください。", MsgBoxStyle.OkOnly, Caption)
            ' Target starts as the number box, so number errors focus it; the field checks change
            ' it to the box at fault.
            Target.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 登録番号の９～１０文字目（元売コード）に当たる t_元売M の元売名。F_Main と同じく数値で
    ''' 比べ、該当がなければ Null。
    ''' </summary>
    Friend Shared Function GetKeiretsu(ByVal No As String) As Object
        Dim rs As DAO.Recordset

        ' This stays Null when no row of t_元売M matches.
        GetKeiretsu = DBNull.Value
        rs = DB.OpenRecordset("t_元売M")
        Do Until rs.EOF
            ' The comparison is numeric, so "05" matches a Code of 5 or "5". The loop never exits
            ' early, so the last matching row wins.
            If Val(rs.Fields("Code").Value) = Val(Mid(No, 9, 2)) Then
                GetKeiretsu = rs.Fields("元売名").Value
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
    End Function

End Class
