' Shows the saved summary sheets (総括表) joined with their registration records in ListView1, and
' prints the one the user picks. The Load handler fills one list row per sheet, writing its
' subitems in a fixed order. CmdPrint_Click reads the selected row's subitems back into the shared
' variables myYear, myMonth, myTouroku, myTable, myMeisai and myNewOldFlag. Make_PrintTables reads
' those variables, so they must be set before it runs. It then refills p_総括表 and p_総括表ヘッダ, and
' S_view2 opens modally to show them. Column clicks sort through the nested SortComparer, and a
' double-click or the window's close button is routed to the matching command button.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class S_print
	Inherits BaseForm

    'libraryからの移植
    Private intPrevSortColumn As Integer = -1

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' Only the first instance can become the default one. It does so either when DefInstance
        ' is creating it, or when this form is the entry point's declaring type.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームの場合、最初に作成されたインスタンスが既定のインスタンスになります。
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'Windows フォーム デザイナ サポートに必要です。
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As S_print
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As S_print
		Get
			' A disposed default instance is replaced. After a close, the next access gets a fresh
			' form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag tells the constructor to store the instance being built as the default.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New S_print()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 

    Private Sub CmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click

        Dim S_view2Frm As S_view2

        ' A double-click also ends up here, so it is stopped by the same empty-selection check.
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("印刷する総括表を選択してください。")
            Exit Sub
        End If
        ' These positions follow the "yyyy年mm月" text built in the Load handler: the year is in
        ' characters 1-4 and the month in 6-7. They are full-width: narrowed first, as Mono's CInt,
        ' unlike Windows', does not read full-width digits.
        myYear = CInt(StrConv(Mid(ListView1.SelectedItems(0).Text, 1, 4), VbStrConv.Narrow))
        myMonth = CInt(StrConv(Mid(ListView1.SelectedItems(0).Text, 6, 2), VbStrConv.Narrow))
        ' Subitem indexes follow the order of the Adds in the Load handler: 1 登録番号, 2 名称, 5 テーブル名,
        ' 6 明細, 7 新旧フラグ.
        myTouroku = ListView1.SelectedItems(0).SubItems(1).Text
        myJigyousyo = ListView1.SelectedItems(0).SubItems(2).Text
        myTable = ListView1.SelectedItems(0).SubItems(5).Text
        myMeisai = CShort(ListView1.SelectedItems(0).SubItems(6).Text)
        myNewOldFlag = CBool(ListView1.SelectedItems(0).SubItems(7).Text)

        ' When the sheet has no rows, the viewer is not opened.
        If Not Make_PrintTables() Then Exit Sub

        S_view2Frm = New S_view2
        S_view2Frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Fills p_総括表 and p_総括表ヘッダ for the sheet of myTable, myTouroku, myYear, myMonth and
    ''' myNewOldFlag (S_print's 印刷 and S_hyou's 印刷). False when the sheet has no rows.
    ''' </summary>
    Friend Shared Function Make_PrintTables() As Boolean

        Dim SW_Data As DAO.Recordset
        Dim DR_Data As DAO.Recordset
        Dim Gengo_Data As DAO.Recordset
        Dim Drow As Short
        Dim Xrow As Short
        Dim Mod11 As Short
        Dim Yymm As Date
        Dim Gengo As String

        '印刷用テーブル空に
        DB.Execute("DELETE * FROM p_総括表;")
        SW_Data = DB.OpenRecordset("p_総括表")
        ' Rows are read in date order, then by buyer sequence, so Print SEQ follows that order.
        DR_Data = DB.OpenRecordset("SELECT * FROM [" & myTable & "] ORDER BY 日付, SEQ_購入者;")
        Drow = 0

        '購入者データがない場合は印刷しない。

        If DR_Data.EOF = True Then
            MsgBox("データがありません。", , "印刷エラー")
            SW_Data.Close()
            DR_Data.Close()
            DR_Data = Nothing
            Return False
        End If

        '印刷用テーブルに追加
        Do Until DR_Data.EOF
            ' Drow ends as the count of copied rows, numbered 1 to Drow.
            Drow = Drow + 1
            SW_Data.AddNew()
            SW_Data.Fields("Print SEQ").Value = Drow
            SW_Data.Fields("日付").Value = DR_Data.Fields("日付").Value
            ' The Mid calls cut text to fixed lengths: 26, 42, 18, and in the header 24, 48 and 30
            ' characters.
            SW_Data.Fields("氏名").Value = Mid(DR_Data.Fields("氏名").Value, 1, 26)
            SW_Data.Fields("所在地").Value = Mid(DR_Data.Fields("所在地").Value, 1, 42)
            SW_Data.Fields("電話番号").Value = DR_Data.Fields("電話番号").Value
            ' The union name is copied only when it is not null. Otherwise the field keeps the new
            ' row's default.
            If Not IsDBNull(DR_Data.Fields("所属農林漁協等組合名").Value) Then
                SW_Data.Fields("所属農林漁協等組合名").Value = Mid(DR_Data.Fields("所属農林漁協等組合名").Value, 1, 18)
            End If
            SW_Data.Fields("購入数量").Value = DR_Data.Fields("購入数量").Value
            SW_Data.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
            DR_Data.MoveNext()
        Loop
        DR_Data.Close()
        DR_Data = Nothing

        '11で割った余りを計算してから行調整
        Mod11 = (Drow Mod 11)
        If Mod11 <> 0 Then
            For Xrow = (Drow + 1) To (Drow + (11 - Mod11))
                SW_Data.AddNew()
                ' Padding rows carry only Print SEQ, which continues the numbering after the data
                ' rows.
                SW_Data.Fields("Print SEQ").Value = Xrow
                SW_Data.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
            Next Xrow
        End If

        SW_Data.Close()
        SW_Data = Nothing

        '総括表のヘッダー部分登録(一度空に）
        DB.Execute("DELETE * FROM p_総括表ヘッダ;")
        SW_Data = DB.OpenRecordset("p_総括表ヘッダ")
        ' Single quotes in myTouroku are doubled so the SQL literal stays intact. The pair of 登録番号
        ' and 新旧フラグ picks the registration record.
        DR_Data = DB.OpenRecordset("SELECT * FROM(t_登録番号一覧) WHERE (((登録番号)='" & Replace(myTouroku, "'", "''") _
                        & "') AND ((t_登録番号一覧.新旧フラグ)=" & myNewOldFlag & "));")
        SW_Data.AddNew()
        ' Fixed slices of the registration number fill three header fields: characters 1-2, 4-7
        ' and 9-10.
        SW_Data.Fields("県コード").Value = Mid(myTouroku, 1, 2)
        SW_Data.Fields("業者番号").Value = Mid(myTouroku, 4, 4)
        SW_Data.Fields("元売コード").Value = Mid(myTouroku, 9, 2)

        'データの年月テーブルを検索し、元号を求めて処理年月に
        Gengo_Data = DB.OpenRecordset("SELECT TOP 1 * FROM(t_元号) WHERE 年月 <= #" & Yymm.ToString(CStr(CDate(CStr(myYear) & "/" & CStr(myMonth) & "/1"))) & "# ORDER BY 年月 DESC;")
        ' The era year counts from 1 in the era's starting year. For an era starting in 2019 and
        ' myYear 2020, this gives 2020 - 2019 + 1 = 2. The Integer result is stored as text.
        Gengo = myYear - CInt(Mid(Gengo_Data.Fields("年月").Value, 1, 4)) + 1 '平成の年
        ' The first year of an era is written as 元, not 1.
        If Gengo = "1" Then Gengo = "元"
        ' Year and month are widened to full-width digits. For example, with an era named E, year
        ' 2 and myMonth 4 give "E２年４月".
        SW_Data.Fields("処理年月").Value = Gengo_Data.Fields("元号").Value & StrConv(Gengo, VbStrConv.Wide) & "年" & StrConv(CStr(myMonth), VbStrConv.Wide) & "月"
        SW_Data.Fields("日付欄").Value = Gengo_Data.Fields("元号").Value
        Gengo_Data.Close()
        Gengo_Data = Nothing

        SW_Data.Fields("元売").Value = DR_Data.Fields("系列名").Value
        If Not IsDBNull(DR_Data.Fields("直近供給先").Value) Then
            SW_Data.Fields("直近供給先").Value = Mid(DR_Data.Fields("直近供給先").Value, 1, 24)
        End If
        SW_Data.Fields("販売業者住所").Value = Mid(DR_Data.Fields("所在地").Value, 1, 48)
        SW_Data.Fields("販売業者氏名").Value = Mid(DR_Data.Fields("名称").Value, 1, 30)
        SW_Data.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        SW_Data.Close()
        DR_Data.Close()
        SW_Data = Nothing
        DR_Data = Nothing

        ' True means both print tables now hold the selected sheet.
        Return True
    End Function

    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReturn.Click


        Me.Close()
    End Sub

    Private Sub S_print_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        
        Dim SW_Data As DAO.Recordset
        Dim i As Short

        ' The inner join lists only sheets whose 登録番号 and 新旧フラグ match a registration record.
        SW_Data = DB.OpenRecordset("SELECT t_総括表一覧.*, t_登録番号一覧.名称, t_登録番号一覧.二者三者の別, " & _
                                   "t_登録番号一覧.直近供給先 FROM t_総括表一覧 INNER JOIN t_登録番号一覧 ON " & _
                                   "(t_総括表一覧.新旧フラグ = t_登録番号一覧.新旧フラグ) AND (t_総括表一覧.登録番号 = " & _
                                   "t_登録番号一覧.登録番号);")
        ' i tracks the index of the item just appended, because Items.Add adds at the end.
        i = 0
        Do Until SW_Data.EOF

            ' Year and month are padded to at least two digits and then made full-width. The print
            ' handler slices this text, so the two must keep the same format.
            ListView1.Items.Add(StrConv(Format(SW_Data.Fields("作成年").Value, "00") & "年" & _
                Format(SW_Data.Fields("作成月").Value, "00") & "月", VbStrConv.Wide))

            ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("登録番号").Value)
            ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("名称").Value)
            ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("二者三者の別").Value)
            ' A null 直近供給先 becomes an empty subitem. This keeps later columns at their fixed
            ' indexes.
            If IsDBNull(SW_Data.Fields("直近供給先").Value) Then
                ListView1.Items.Item(i).SubItems.Add("")
            Else
                ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("直近供給先").Value)
            End If
            ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("テーブル名").Value)
            ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("明細").Value)
            ListView1.Items.Item(i).SubItems.Add(SW_Data.Fields("新旧フラグ").Value)

            SW_Data.MoveNext()
            i = i + 1

        Loop

        SW_Data.Close()
        SW_Data = Nothing

        'カラムヘッダの幅を自動調整
        Me.ListView1.Columns(0).Width = -1
        Me.ListView1.Columns(1).Width = -1


    End Sub

    '[libraryの文]
    ''' <summary>
    ''' 列クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' Clicking the same column again flips the order. A new column always starts ascending.
        If Me.intPrevSortColumn = e.Column Then
            If Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending Then

                Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
            Else

                Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            End If
        Else

            Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
            Me.intPrevSortColumn = e.Column
        End If



        ' Every column is compared as text, whatever its contents.
        Me.ListView1.ListViewItemSorter = New SortComparer(e.Column,  _
            SortComparer.DataTypeEnum.String, Me.ListView1.Sorting)

        ' リストの並び替え実行
        Me.ListView1.Sort()


    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Runs the print handler exactly as a button click would.
        CmdPrint.PerformClick()
    End Sub

    ''' <summary>
    ''' ListViewItemの並び替え処理を仮想化するクラス
    ''' </summary>
    Private Class SortComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' 制御するデータ型を表す列挙体
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum DataTypeEnum
            [String]
            [Number]
            [Date]
            StringIncludedNumber
        End Enum

        ''' <summary>
        ''' Index into SubItems. Index 0 is the item's own text.
        ''' </summary>
        Private m_ColumnIndex As Integer
        Private m_DataType As DataTypeEnum
        Private m_SortOrder As System.Windows.Forms.SortOrder

        ''' <summary>
        ''' SortComparerクラスのコンストラクタ
        ''' </summary>
        ''' <param name="ColumnIndex">ItemがSubItemのば､その添え字を渡す｡Item自体なら-1を指定</param>
        ''' <param name="DataType">制御するデータの型を設定する</param>
        ''' <param name="SortOrder">ソート順を設定する</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ColumnIndex As Integer, ByVal DataType As DataTypeEnum, _
            Optional ByVal SortOrder As System.Windows.Forms.SortOrder = _
            System.Windows.Forms.SortOrder.Ascending)

            Me.m_ColumnIndex = ColumnIndex
            Me.m_DataType = DataType
            Me.m_SortOrder = SortOrder
        End Sub

        ''' <summary>
        ''' xとyを比較し､xよりyが前に来る時は負の数､同じ時は0､xよりyが後に来る時は
        ''' 正の数を返す
        ''' </summary>
        ''' <param name="x">比較するItem</param>
        ''' <param name="y">比較するItem</param>
        ''' <returns>比較結果を示す数</returns>
        ''' <remarks></remarks>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements System.Collections.IComparer.Compare
            ' Both arguments are assumed to be ListViewItems with a subitem at m_ColumnIndex.
            Dim x_val As String = CType(x, System.Windows.Forms.ListViewItem).SubItems(Me.m_ColumnIndex).Text
            Dim y_val As String = CType(y, System.Windows.Forms.ListViewItem).SubItems(Me.m_ColumnIndex).Text

            Dim Ret As Integer

            'ソートするSubItemのコラムインデックスとデータ型に応じて比較処理をする
            Select Case Me.m_DataType

                    '文字列の時
                Case DataTypeEnum.String
                    '文字列で比較する
                    Ret = String.Compare(x_val, y_val)

                    '数値の時
                Case DataTypeEnum.Number
                    '数値に変換できない時は0とする
                    Dim x_number As Decimal
                    ' Non-numeric text counts as 0. For example, "abc" against "-5" compares 0
                    ' with -5, so "abc" sorts after it.
                    If IsNumeric(x_val) Then
                        x_number = CDec(x_val)
                    Else
                        x_number = 0
                    End If
                    Dim y_number As Decimal
                    If IsNumeric(y_val) Then
                        y_number = CDec(y_val)
                    Else
                        y_number = 0
                    End If

                    '数値で比較する
                    Ret = x_number.CompareTo(y_number)

                    '日付の時
                Case DataTypeEnum.Date
                    '日付に変換できない時は変換可能な最小の日付とする
                    Dim x_date As Date
                    If IsDate(x_val) Then
                        x_date = CDate(x_val)
                    Else
                        ' Unreadable dates become OLE date 0, which is 30 December 1899. They sort
                        ' before real dates.
                        x_date = Date.FromOADate(0)
                    End If
                    Dim y_date As Date
                    If IsDate(y_val) Then
                        y_date = CDate(y_val)
                    Else
                        y_date = Date.FromOADate(0)
                    End If

                    '日付で比較する
                    Ret = x_date.CompareTo(y_date)

                    '文字列内に数字が存在する場合にその数字で比較する
                Case DataTypeEnum.StringIncludedNumber
                    Dim x_Strings As String
                    Dim y_Strings As String
                    '変換したい数字と変換したくない文字列を入替え

                    '適当な文字列を変換したくない部分から取り除く場合
                    '今回は[これは]+[２２２]+[目のアイテム]の場合
                    x_Strings = Replace(x_val, "これは", "")
                    x_Strings = Replace(x_Strings, "目のアイテム", "")
                    x_Strings = Replace(x_Strings, "番", "")
                    x_Strings = Replace(x_Strings, "行", "")
                    x_Strings = Replace(x_Strings, "第", "")
                    x_Strings = Replace(x_Strings, "つ", "")

                    '適当な文字列を変換したくない部分から取り除く場合
                    '今回は[これは]+[２２２]+[目のアイテム]の場合
                    y_Strings = Replace(y_val, "これは", "")
                    y_Strings = Replace(y_Strings, "目のアイテム", "")
                    y_Strings = Replace(y_Strings, "番", "")
                    y_Strings = Replace(y_Strings, "行", "")
                    y_Strings = Replace(y_Strings, "第", "")
                    y_Strings = Replace(y_Strings, "つ", "")

                    '数字に変換できない時は0とする
                    Dim x_number As Integer
                    If IsNumeric(Replace(x_Strings, "番目のアイテム", "")) Then
                        ' The remaining text is converted implicitly to Integer.
                        x_number = Replace(x_Strings, "番目のアイテム", "")  '←２２２の文字を変換
                    Else
                        x_number = 0
                    End If
                    Dim y_number As Integer
                    If IsNumeric(Replace(y_Strings, "番目のアイテム", "")) Then
                        y_number = Replace(y_Strings, "番目のアイテム", "") '←２２３の文字を変換
                    Else
                        y_number = 0
                    End If

                    '数値を比較して「-1」「0」「1」と整数に直す
                    If x_number < y_number Then
                        Ret = -1
                    ElseIf x_number > y_number Then
                        Ret = 1
                    Else
                        Ret = 0
                    End If

            End Select

            Select Case Me.m_SortOrder

                Case SortOrder.Ascending

                    Return Ret

                Case SortOrder.Descending

                    ' Descending order negates the result, so equal items still compare as 0.
                    Return Ret * (-1)

                Case Else

                    ' With no sort order set, all items compare as equal.
                    Return 0
            End Select

        End Function
    End Class

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        '閉じるボタンが押されたか調べる
        If m.Msg = &H112 AndAlso (m.WParam.ToInt64 And &HFFF0) = &HF060 Then
            'Xボタンが押された時の処理
            CmdReturn.PerformClick()
        Else
            ' All other messages get default handling.
            MyBase.WndProc(m)
        End If
    End Sub

End Class
