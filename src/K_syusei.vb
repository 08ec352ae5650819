' Edits one purchaser record, chosen by SSNo, through a form backed by a DAO database. Load fills
' the numbered TxtDetail boxes and ListView1 from the purchaser and group tables. KeyPress and
' Leave restrict what can be typed into those boxes. CmdUpdate checks the required fields and the
' phone digit counts, writes the record back by field position and rebuilds the purchaser's group
' rows from ListView1. Every close path, including the title-bar close, ends in Closed, which
' shows the K_List form again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class K_syusei
	''' <summary>
	''' Shared default instance. DefInstance creates it on demand, or the constructor records it.
	''' </summary>
	Private Shared m_vb6FormDefInstance As K_syusei
	''' <summary>
	''' True only while the DefInstance getter is constructing a form, so the constructor knows to
	''' record that new form as the default.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' When no default exists, a form built by DefInstance becomes the default. Otherwise
			' it does so only if its type declares the entry point, and any exception from that
			' lookup leaves the default unset.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub

	Public Shared Property DefInstance() As K_syusei
		Get
			' A disposed form cannot be shown again, so a closed default is replaced with a new
			' one here.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New K_syusei()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As K_syusei)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' Asks for confirmation, validates the input, writes the purchaser row, then deletes and
	''' re-inserts its group rows. It closes the form only if every step passes.
	''' </summary>
	Private Sub CmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUpdate.Click
		
		Dim vbkeyeror As VB.MsgBoxResult
		Dim KensaFlgMei As Object
		Dim i As Short
		Dim rs As DAO.Recordset
		Dim qd As DAO.QueryDef
		Dim k As Short
		Dim Denwa As String
		Dim seikyuNo As String
		
		'修正の場合は登録番号の修正か内容の修正かきく
		'内容の修正の場合
		vbkeyeror = MsgBox("表示されている購入者の内容を修正します。" & vbLf & "よろしいですか？", MsgBoxStyle.YesNo, "登録番号の内容の修正")
		If vbkeyeror = MsgBoxResult.No Then Exit Sub
		
		' Labels indexed like TxtDetail; only indices 1 to 3 are used in the message below.
		KensaFlgMei = New Object() {"", "氏名", "所在地", "電話番号", "", "", "", ""}
		
		'データの入力チェック（空白はないか）
		For i = 1 To 7
			If i < 4 Then
				If TxtDetail(i).Text = "" Then
					MsgBox(KensaFlgMei(i) & "が入力されていません。" & vbLf & "購入者情報については氏名、所在地、電話番号は必ず入力してください。", MsgBoxStyle.OKOnly, "入力エラー")
					TxtDetail(i).Focus()
					Exit Sub
				End If
			End If
		Next i
		
		'電話番号の入力チェック
        If Len(TxtDetail(3).Text) = 1 Then
            MsgBox("市外局番が一桁の電話番号はありません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OKOnly, "電話番号入力エラー")
            TxtDetail(3).Focus()
            Exit Sub
        End If

        If Len(TxtDetail(3).Text) = 2 Then
            If Len(TxtDetail(5).Text) <> 4 Or Len(TxtDetail(6).Text) <> 4 Then
                MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。" & vbLf & "ex) xx-xxxx-xxxx", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                TxtDetail(3).Focus()
                Exit Sub
            End If
        End If

        If Len(TxtDetail(3).Text) = 3 Then
            If TxtDetail(3).Text = "070" Or TxtDetail(3).Text = "080" Or TxtDetail(3).Text = "090" Then
                If Len(TxtDetail(5).Text) <> 4 Or Len(TxtDetail(6).Text) <> 4 Then

                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "携帯電話の場合は以下の例のように入力ください。" & vbLf & "例）XXX-YYYY-ZZZZ", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            Else
                If Len(TxtDetail(5).Text) <> 3 Or Len(TxtDetail(6).Text) <> 4 Then
                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            End If
        End If

        If Len(TxtDetail(3).Text) = 4 Then
            If TxtDetail(3).Text = "0460" Or TxtDetail(3).Text = "0578" Then
                If Len(TxtDetail(5).Text) <> 1 Or Len(TxtDetail(6).Text) <> 4 Then
                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            Else
                If Len(TxtDetail(5).Text) <> 2 Or Len(TxtDetail(6).Text) <> 4 Then
                    MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                    TxtDetail(3).Focus()
                    Exit Sub
                End If
            End If
        End If

        If Len(TxtDetail(3).Text) = 5 Then
            If Len(TxtDetail(5).Text) <> 1 Or Len(TxtDetail(6).Text) <> 4 Then
                MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。" & vbLf & "ex) xxxxx-x-xxxx", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                TxtDetail(3).Focus()
                Exit Sub

            End If
        End If

        If Len(TxtDetail(3).Text) = 6 Then
            If Len(TxtDetail(5).Text) <> 0 Or Len(TxtDetail(6).Text) <> 4 Then
                MsgBox("電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。" & vbLf & "市外局番６桁の場合は以下の例のように入力ください。" & vbLf & vbLf & "例) XXXXXX-ﾌﾞﾗﾝｸ-YYYY", MsgBoxStyle.OKOnly, "電話番号入力エラー")
                TxtDetail(3).Focus()
                Exit Sub
            End If
        End If

        ' Scans the whole table for the row whose SEQ equals SSNo and edits only the first match.
        ' With no match, nothing is written here, but the group rows below are still replaced.
        rs = DB.OpenRecordset("t_購入者一覧")
        Do Until rs.EOF
            If rs.Fields("SEQ_購入者").Value = SSNo Then
                rs.Edit()
                ' Fields are written by position, so the table's column order must match the order
                ' Load selects: 1 name, 2 address, 3 phone, 4 union name, 5 furigana. Field 0, the
                ' key, and any field past 5 are left unchanged.
                For i = 1 To rs.Fields.Count - 1
                    Select Case i
                        Case 3
                            ' Example: "03", "1234", "5678" are stored as "03-1234-5678". A
                            ' 6-digit area code skips the empty middle part, giving "XXXXXX-YYYY",
                            ' which is the form Load detects by a dash at position 7.
                            If Len(TxtDetail(3).Text) <> 6 Then
                                Denwa = TxtDetail(3).Text & "-" & TxtDetail(5).Text & "-" & TxtDetail(6).Text
                            Else
                                Denwa = TxtDetail(3).Text & "-" & TxtDetail(6).Text
                            End If
                            rs.Fields(i).Value = Denwa
                        Case 1, 2, 4
                            rs.Fields(i).Value = TxtDetail(i).Text
                        Case 5
                            ' Box 7 supplies field 5 because boxes 5 and 6 hold the phone parts.
                            rs.Fields(5).Value = TxtDetail(7).Text
                        Case Else

                    End Select
                Next i
                rs.Update()
                Exit Do
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        rs = Nothing
        ' Every existing group row for this purchaser is deleted first, so ListView1 becomes the
        ' full list of groups. The key comes from box 0, which Load filled from the same record
        ' and then locked.
        qd = DB.CreateQueryDef("", "PARAMETERS pSeq Long; DELETE t_グループ登録リスト.SEQ_購入者 FROM(t_グループ登録リスト) WHERE t_グループ登録リスト.SEQ_購入者=[pSeq];")
        qd.Parameters("pSeq").Value = TxtDetail(0).Text
        qd.Execute()
        qd = Nothing
        rs = DB.OpenRecordset("t_グループ登録リスト")
        ' Inserts one row per list item, storing the item text (the group number) and not the
        ' group name column. Duplicate items become duplicate rows.
        For k = 0 To ListView1.Items.Count - 1
            rs.AddNew()
            rs.Fields("SEQ_購入者").Value = TxtDetail(0).Text
            rs.Fields("グループ番号").Value = ListView1.Items(k).Text
            rs.Update()
        Next k
        rs.Close()
        rs = Nothing
		
		MsgBox("購入者情報の修正が終了しました。" & vbCr & "購入者一覧に戻ります。")
		' Closing raises Closed, which brings the list form back.
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Clears the boxes, loads the purchaser selected by SSNo, splits its phone number across three
	''' boxes and lists its groups.
	''' </summary>
	Private Sub K_syusei_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rs As DAO.Recordset
		Dim qd As DAO.QueryDef
		Dim Msql As String
		Dim i As Short
		Dim grsql As String
		Dim grs As DAO.Recordset
		Dim gqd As DAO.QueryDef
		Dim grcount As Short

		Dim d1 As Short
		Dim d2 As Short

		' Errors are ignored while clearing, so an index in 1..UBound that fails to clear does not
		' stop loading. Box 0 is not cleared because it is overwritten below.
		On Error Resume Next
		For i = 1 To TxtDetail.UBound
			TxtDetail(i).Text = ""
		Next
		On Error GoTo 0

		Msql = ""
		Msql = Msql & "PARAMETERS pSeq Long; "
		Msql = Msql & "SELECT "
		Msql = Msql & "t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名, "
		Msql = Msql & "t_購入者一覧.所在地, t_購入者一覧.電話番号, t_購入者一覧.所属農林漁協等組合名, t_購入者一覧.フリガナ "
		Msql = Msql & "FROM t_購入者一覧 "
		' The column order in this SELECT sets the field indices used below and in
		' CmdUpdate_Click.
		Msql = Msql & "WHERE (" & "(t_購入者一覧.SEQ_購入者)=[pSeq])"
		Msql = Msql & ";"

		qd = DB.CreateQueryDef("", Msql)
		qd.Parameters("pSeq").Value = SSNo
		rs = qd.OpenRecordset()


		' Errors are suppressed for the whole copy, so a field that fails to convert or split
		' skips only that statement and leaves its box as cleared.
		On Error Resume Next
		For i = 0 To rs.Fields.Count - 1
			Select Case i
				Case 3
					' A first dash at position 7 means a 6-digit area code with no middle part.
					' Otherwise the text splits at the first and second dashes. Example:
					' "03-1234-5678" gives d1=3 and d2=8, so the parts are "03", Mid(4,4)="1234"
					' and Right 4="5678". The last part is always the final four characters.
					d1 = InStr(1, rs.Fields(3).Value, "-")
					If d1 = 7 Then
						TxtDetail(3).Text = Mid(rs.Fields(3).Value, 1, d1 - 1)
						TxtDetail(5).Text = vbNullString
						TxtDetail(6).Text = VB.Right(rs.Fields(3).Value, 4)
					Else
						TxtDetail(3).Text = Mid(rs.Fields(3).Value, 1, d1 - 1)
						d2 = InStr(d1 + 1, rs.Fields(3).Value, "-")
						TxtDetail(5).Text = Mid(rs.Fields(3).Value, d1 + 1, d2 - d1 - 1)
						TxtDetail(6).Text = VB.Right(rs.Fields(3).Value, 4)
					End If

				Case 0, 1, 2, 4
					TxtDetail(i).Text = rs.Fields(i).Value
				Case 5
					TxtDetail(7).Text = rs.Fields(5).Value
				Case Else

			End Select
		Next i
		On Error GoTo 0

		' The key box is locked because CmdUpdate_Click uses its text as the key for group rows.
		TxtDetail(0).Enabled = False

		'既存のグループを表示するSQL
		grsql = ""
		grsql = grsql & "PARAMETERS pSeq Long; "
		grsql = grsql & "SELECT t_グループ一覧.グループ番号, t_グループ一覧.グループ名 "
		grsql = grsql & "FROM t_グループ登録リスト INNER JOIN t_グループ一覧 ON "
		grsql = grsql & "t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
		grsql = grsql & "WHERE t_グループ登録リスト.SEQ_購入者=[pSeq];"

		gqd = DB.CreateQueryDef("", grsql)
		gqd.Parameters("pSeq").Value = SSNo
		grs = gqd.OpenRecordset()

		'表示結果をList_Itemに表示する
		grcount = 0
		' grcount is the index of the item just added, which is where the group name subitem goes.
		' This assumes ListView1 is empty when loading starts.
		Do Until grs.EOF = True
			ListView1.Items.Add(grs.Fields("グループ番号").Value)
			ListView1.Items(grcount).SubItems.Add(grs.Fields("グループ名").Value)
			grcount = grcount + 1
			grs.MoveNext()
		Loop

		grs.Close()
		grs = Nothing

		rs.Close()
		rs = Nothing
	End Sub
	
	Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Shows the list form's default instance whenever this form closes.
	''' </summary>
	Private Sub K_syusei_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		K_List.DefInstance.Show()
	End Sub
	
	''' <summary>
	''' Boxes 3, 5 and 6 accept digits only. For every box, Backspace (8) and Enter (13) are always
	''' allowed.
	''' </summary>
	Private Sub Txtdetail_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtDetail.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = TxtDetail.GetIndex(eventSender)
		Select Case Index
			Case 3, 5, 6
				Select Case KeyAscii
					Case 8, 13

					Case Else
						If InStr("0123456789", Chr(KeyAscii)) = 0 Then KeyAscii = 0
				End Select
		End Select
		' Byte caps use LenB on the text before the new key, where the messages count a full-width
		' character as two bytes. Example for box 1: at 82 bytes a full-width key is accepted,
		' giving 84, which matches the Leave limit, and the next key is refused.
		Select Case Index
			Case 1
				Select Case KeyAscii
					Case 8, 13
					Case Else
						If VBStrings.LenB(TxtDetail(1).Text) > 82 Then
							KeyAscii = 0
						End If
				End Select
			Case 2
				Select Case KeyAscii
					Case 8, 13
					Case Else
						If VBStrings.LenB(TxtDetail(2).Text) > 86 Then
							KeyAscii = 0
						End If
				End Select
			Case 4
				Select Case KeyAscii
					Case 8, 13
					Case Else
						If VBStrings.LenB(TxtDetail(4).Text) > 34 Then
							KeyAscii = 0
						End If
				End Select
			Case 7
				Select Case KeyAscii
					Case 8, 13
					Case Else
						If VBStrings.LenB(TxtDetail(7).Text) > 55 Then
							KeyAscii = 0
						End If
				End Select
		End Select
		
		' Enter moves focus to the next control instead of being typed into the box.
		If eventArgs.KeyChar = Chr(13) Then
			Me.SelectNextControl(eventSender, True, True, True, True)
			eventArgs.Handled = True
		End If
		
		' A KeyAscii of 0 marks the key as rejected, so it is discarded.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Rechecks length after editing, including text that arrived without key presses. On failure
	''' it shows a message and returns focus, but it does not clear the text.
	''' </summary>
	Private Sub TxtDetail_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDetail.Leave
		Dim Index As Short = TxtDetail.GetIndex(eventSender)
		Dim intByteCount As Integer
		
		Select Case Index
			Case 1
				intByteCount = VBStrings.LenB(TxtDetail(1).Text)
				
				If intByteCount > 84 Then
					MsgBox("制限文字数を超えています。" & vbLf & "全角４２文字以内で入力してください。", MsgBoxStyle.OKOnly, "文字数オーバー")
					TxtDetail(1).Focus()
					
				Else
					
				End If
			Case 2
				intByteCount = VBStrings.LenB(TxtDetail(2).Text)
				If intByteCount > 88 Then
					MsgBox("制限文字数を超えています。" & vbLf & "全角４４文字以内で入力してください。", MsgBoxStyle.OKOnly, "文字数オーバー")
					TxtDetail(2).Focus()
					
				Else
					
				End If
			Case 4
				intByteCount = VBStrings.LenB(TxtDetail(4).Text)
				If intByteCount > 36 Then
					MsgBox("制限文字数を超えています。" & vbLf & "全角１８文字以内で入力してください。", MsgBoxStyle.OKOnly, "文字数オーバー")
					TxtDetail(4).Focus()
					
				Else
					
				End If
			Case 7
				'何故か半角と思われる文字に解釈しない場合あり
				intByteCount = VBStrings.LenB(TxtDetail(7).Text)
				' LenB exceeds Len only when some character counts as two bytes, so a difference
				' means the furigana contains full-width text.
				If intByteCount <> Len(TxtDetail(7).Text) Then
					MsgBox("全角の文字が含まれています。" & vbLf & "フリガナは全て半角文字で入力してください。", MsgBoxStyle.OKOnly, "文字型エラー")
					TxtDetail(7).Focus()
				Else
					If intByteCount > 55 Then
					MsgBox("制限文字数を超えています。" & vbLf & "半角５５文字以内で入力してください。", MsgBoxStyle.OKOnly, "文字数オーバー")
					TxtDetail(7).Focus()
				Else
					
				End If
				End If
		End Select
	End Sub
	
	''' <summary>
	''' Opens the group dialog modally and passes this form as Opener so the dialog can reach it.
	''' </summary>
	Private Sub btn_group_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_group.Click
		Dim f As New k_group1
		f.Opener = Me
		f.ShowDialog(Me)
	End Sub
	
	''' <summary>
	''' Last sorted column; -1 means no sort has happened yet, so the first click always sorts
	''' ascending.
	''' </summary>
	Private intPrevSortColumn As Integer = -1
	
	''' <summary>
	''' Clicking the same column again reverses the direction, and a new column starts ascending.
	''' Every column is compared as text.
	''' </summary>
	Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
		If intPrevSortColumn = e.Column Then
			If (ListView1.Sorting = SortOrder.Ascending) Then
				ListView1.Sorting = SortOrder.Descending
			Else
				ListView1.Sorting = SortOrder.Ascending
			End If
		Else
			ListView1.Sorting = SortOrder.Ascending
			intPrevSortColumn = e.Column
		End If
		ListView1.ListViewItemSorter = New SortComparer(e.Column, SortComparer.DataTypeEnum.String, ListView1.Sorting)
		ListView1.Sort()
	End Sub
	
	''' <summary>
	''' Compares two ListViewItems on one column, using the chosen data type and sort direction.
	''' </summary>
	Private Class SortComparer 'ソート用関数
		Implements IComparer
		
		Enum DataTypeEnum
			[String]
			Number
			[Date]
			StringIncludedNumber
		End Enum
		'フィールド
		Private m_ColumnIndex As Integer
		Private m_DataType As DataTypeEnum
		Private m_SortOrder As SortOrder
		
		'コンストラクタ
		Public Sub New(ByVal ColumnIndex As Integer, ByVal DataType As DataTypeEnum, Optional ByVal SortOrder As SortOrder = SortOrder.Ascending)
			m_ColumnIndex = ColumnIndex
			m_DataType = DataType
			m_SortOrder = SortOrder
		End Sub
		
		'IComparer.Compareの実装
		Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
			' Subitem 0 is the item's own text, so column indices map directly to SubItems.
			Dim sx As String = CType(x, ListViewItem).SubItems(m_ColumnIndex).Text
			Dim sy As String = CType(y, ListViewItem).SubItems(m_ColumnIndex).Text
			'文字列を読み込む
			Dim result As Integer
			Select Case (m_DataType)
				Case DataTypeEnum.String
					' String.Compare is culture-sensitive, so group numbers sort as text, for
					' example "10" before "9".
					result = System.String.Compare(sx, sy)
				Case DataTypeEnum.Number
					Dim xDec As Decimal
					' Non-numeric text counts as 0 and sorts together with real zeros.
					If IsNumeric(sx) Then
						xDec = CDec(sx)
					Else
						xDec = 0D
					End If
					Dim yDec As Decimal
					If IsNumeric(sy) Then
						yDec = CDec(sy)
					Else
						yDec = 0D
					End If
					result = Decimal.Compare(xDec, yDec)
				Case DataTypeEnum.Date
					Dim xTime As Date
					' Unparseable dates become the OLE Automation base date, so they sort before
					' ordinary dates.
					If IsDate(sx) Then
						xTime = CDate(sx)
					Else
						xTime = Date.FromOADate(0)
					End If
					Dim yTime As Date
					If IsDate(sy) Then
						yTime = CDate(sy)
					Else
						yTime = Date.FromOADate(0)
					End If
					result = Date.Compare(xTime, yTime)
				Case DataTypeEnum.StringIncludedNumber
					'"これはアイテム10"などの数字が含まれている文字列を取得し、
					'数字の大小で比較する
					sx = Replace(sx, "これは", "")
					sx = Replace(sx, "目のアイテム", "")
					sx = Replace(sx, "番", "")
					sx = Replace(sx, "行", "")
					sx = Replace(sx, "第", "")
					sx = Replace(sx, "つ", "")
					sy = Replace(sy, "これは", "")
					sy = Replace(sy, "目のアイテム", "")
					sy = Replace(sy, "番", "")
					sy = Replace(sy, "行", "")
					sy = Replace(sy, "第", "")
					sy = Replace(sy, "つ", "")
					Dim xInt As Integer
					If IsNumeric(Replace(sx, "番目のアイテム", "")) Then
						xInt = CInt(Replace(sx, "番目のアイテム", ""))
					Else
						xInt = 0
					End If
					Dim yInt As Integer
					If IsNumeric(Replace(sy, "番目のアイテム", "")) Then
						yInt = CInt(Replace(sy, "番目のアイテム", ""))
					Else
						yInt = 0
					End If
					If xInt < yInt Then
						result = -1
					ElseIf xInt > yInt Then
						result = 1
					Else
						result = 0
					End If
			End Select
			' With SortOrder.None every pair compares equal.
			If (m_SortOrder = SortOrder.Ascending) Then
				Return result
			ElseIf (m_SortOrder = SortOrder.Descending) Then
				Return (result * -1)
			Else
				Return 0
			End If
		End Function
		
		
	End Class
	
	''' <summary>
	''' &amp;H112 is WM_SYSCOMMAND. Masking WParam with &amp;HFFF0 drops the low bits, so any
	''' SC_CLOSE request, such as the title-bar X or Alt+F4, goes through the return button, which
	''' closes the form normally.
	''' </summary>
	<System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		
		Const SC_CLOSE As Integer = &HF060
		If m.Msg = &H112 AndAlso (m.WParam.ToInt64 And &HFFF0) = SC_CLOSE Then
			cmdReturn.PerformClick()
		Else
			MyBase.WndProc(m)
		End If
		
	End Sub

End Class
