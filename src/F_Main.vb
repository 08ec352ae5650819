' Moves data between the open DAO database `DB` and outside files, all driven from this form's
' buttons. The download handler writes chosen tables as Shift_JIS CSV files into a folder the user
' picks. The two CSV upload handlers first load a file into a staging `u_` table, checking each
' row, then run two duplicate-check queries, and append the staged rows to the live `t_` table
' only when both queries come back empty. The MDB upload merges registration numbers, buyers,
' groups and group memberships from another database file, carrying buyer and group identifiers
' across through in-memory mapping arrays. GetArrMotouri supplies the code-to-name lookup used to
' fill 系列名, and WndProc sends the window's close command through the return button.
Imports DAO
Public Class F_Main
    Inherits KokuA42System.BaseForm
    ''' <summary>
    ''' Cancelling the folder dialog stops before any file is opened. Otherwise every output file is
    ''' created with append set to False, so a same-named file in the chosen folder is replaced.
    ''' </summary>
    Private Sub btnDownload_Click(sender As System.Object, e As System.EventArgs) Handles btnDownload.Click
        Dim fb As New FolderBrowserDialog
        fb.Description = "データを保存するフォルダを指定してください。"
        fb.RootFolder = Environment.SpecialFolder.Desktop    'ルートフォルダ
        ' Only the folder the dialog shows first; the user's choice comes back in SelectedPath,
        ' which every output path below is built from.
        fb.SelectedPath = "C:\Windows"       '初期表示するフォルダを指定する(オプション)
        fb.ShowNewFolderButton = True        'フォルダを作成するボタンを表示する(オプション)
        If fb.ShowDialog(Me) <> DialogResult.OK Then
            MsgBox("処理を中止します")
            Exit Sub
        End If

        ''''同名ファイルがある場合上書きで保存

        Dim rs As Recordset
        Dim td As TableDef
        Dim str As System.Text.Encoding
        Dim sr As System.IO.StreamWriter
        Dim cs As Cursor
        Dim i As Integer, j As Integer
        Dim FieldValue As String
        Dim strSavePath As String
        Dim item As Object

        ' The current cursor is saved so it can be put back after the long export, which shows the
        ' wait cursor meanwhile.
        cs = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' One Shift_JIS encoding serves all three exports. The upload handlers read with
        ' Encoding.Default, so a downloaded file reads back unchanged only where the system
        ' default is also Shift_JIS.
        str = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' Mid is 1-based, so only tables whose first three characters are exactly "ts_" are
        ' exported. Each one becomes "<table name>.csv" in the chosen folder.
        For Each td In DB.TableDefs
            If Mid(td.Name, 1, 3) = "ts_" Then
                rs = DB.OpenRecordset(td.Name)
                strSavePath = fb.SelectedPath & "\" & td.Name & ".csv"
                sr = New System.IO.StreamWriter(strSavePath, False, str)
                ' i is the field count and j the last field index. A comma is written after a
                ' field only while cnt is below j, so a table with 3 fields gives j = 2 and commas
                ' after fields 0 and 1 only.
                i = rs.Fields.Count
                j = i - 1

                For cnt As Integer = 0 To i - 1
                    FieldValue = rs.Fields(cnt).Name
                    ' The header row holds the field names, quoted by the same rule as the data. A
                    ' value is quoted if it contains a quote, comma, CR or LF, or starts or ends
                    ' with a space or tab. For example, the value a"b is written as "a""b".
                    If FieldValue.IndexOf(""""c) > -1 OrElse _
                        FieldValue.IndexOf(","c) > -1 OrElse _
                        FieldValue.IndexOf(vbCr) > -1 OrElse _
                        FieldValue.IndexOf(vbLf) > -1 OrElse _
                        FieldValue.StartsWith(" ") OrElse _
                        FieldValue.StartsWith(vbTab) OrElse _
                        FieldValue.EndsWith(" ") OrElse _
                        FieldValue.EndsWith(vbTab) Then
                        'セルの値に「"」「,」「改行」「空白」がある場合
                        '「"」を「""」とエスケープし、全体を「"」で囲む
                        If FieldValue.IndexOf(""""c) > -1 Then
                            FieldValue = FieldValue.Replace("""", """""")
                        End If
                        FieldValue = """" & FieldValue & """"
                    End If
                    'データを書き込む
                    sr.Write(FieldValue)
                    If j > cnt Then
                        '最後のデータでなければ、「,」を書き込む
                        sr.Write(","c)
                    End If
                Next

                ' CRLF ends the header row and each data row alike.
                sr.Write(vbCrLf)

                ' An empty table yields a file holding only the header row.
                While rs.EOF = False

                    For cnt As Integer = 0 To i - 1
                        item = rs.Fields(cnt).Value
                        ' A Null field comes through interop as DBNull, whose ToString is empty,
                        ' so Null is written as an empty field.
                        FieldValue = item.ToString
                        If FieldValue.IndexOf(""""c) > -1 OrElse _
                            FieldValue.IndexOf(","c) > -1 OrElse _
                            FieldValue.IndexOf(vbCr) > -1 OrElse _
                            FieldValue.IndexOf(vbLf) > -1 OrElse _
                            FieldValue.StartsWith(" ") OrElse _
                            FieldValue.StartsWith(vbTab) OrElse _
                            FieldValue.EndsWith(" ") OrElse _
                            FieldValue.EndsWith(vbTab) Then
                            'セルの値に「"」「,」「改行」「空白」がある場合
                            '「"」を「""」とエスケープし、全体を「"」で囲む
                            If FieldValue.IndexOf(""""c) > -1 Then
                                FieldValue = FieldValue.Replace("""", """""")
                            End If
                            FieldValue = """" & FieldValue & """"
                        End If
                        'データを書き込む
                        sr.Write(FieldValue)
                        If j > cnt Then
                            '最後のデータでなければ、「,」を書き込む
                            sr.Write(","c)
                        End If
                    Next

                    sr.Write(vbCrLf)
                    rs.MoveNext()
                End While
                ' Closing flushes the writer before the variable is reused for the next table's
                ' file.
                sr.Close()
                rs.Close()
                sr = Nothing
                rs = Nothing

            End If
        Next

        ' Buyers are written under a fixed file name, the same name btnUpload2 offers as its
        ' default.
        rs = DB.OpenRecordset("t_購入者一覧")
        strSavePath = fb.SelectedPath & "\" & "Kounyusya-Jouhou.csv"
        sr = New System.IO.StreamWriter(strSavePath, False, str)
        i = rs.Fields.Count
        j = i - 1

        For cnt As Integer = 0 To i - 1
            FieldValue = rs.Fields(cnt).Name
            If FieldValue.IndexOf(""""c) > -1 OrElse _
                FieldValue.IndexOf(","c) > -1 OrElse _
                FieldValue.IndexOf(vbCr) > -1 OrElse _
                FieldValue.IndexOf(vbLf) > -1 OrElse _
                FieldValue.StartsWith(" ") OrElse _
                FieldValue.StartsWith(vbTab) OrElse _
                FieldValue.EndsWith(" ") OrElse _
                FieldValue.EndsWith(vbTab) Then
                'セルの値に「"」「,」「改行」「空白」がある場合
                '「"」を「""」とエスケープし、全体を「"」で囲む
                If FieldValue.IndexOf(""""c) > -1 Then
                    FieldValue = FieldValue.Replace("""", """""")
                End If
                FieldValue = """" & FieldValue & """"
            End If
            'データを書き込む
            sr.Write(FieldValue)
            If j > cnt Then
                '最後のデータでなければ、「,」を書き込む
                sr.Write(","c)
            End If
        Next

        sr.Write(vbCrLf)

        While rs.EOF = False

            For cnt As Integer = 0 To i - 1
                item = rs.Fields(cnt).Value
                FieldValue = item.ToString
                If FieldValue.IndexOf(""""c) > -1 OrElse _
                    FieldValue.IndexOf(","c) > -1 OrElse _
                    FieldValue.IndexOf(vbCr) > -1 OrElse _
                    FieldValue.IndexOf(vbLf) > -1 OrElse _
                    FieldValue.StartsWith(" ") OrElse _
                    FieldValue.StartsWith(vbTab) OrElse _
                    FieldValue.EndsWith(" ") OrElse _
                    FieldValue.EndsWith(vbTab) Then
                    'セルの値に「"」「,」「改行」「空白」がある場合
                    '「"」を「""」とエスケープし、全体を「"」で囲む
                    If FieldValue.IndexOf(""""c) > -1 Then
                        FieldValue = FieldValue.Replace("""", """""")
                    End If
                    FieldValue = """" & FieldValue & """"
                End If
                'データを書き込む
                sr.Write(FieldValue)
                If j > cnt Then
                    '最後のデータでなければ、「,」を書き込む
                    sr.Write(","c)
                End If
            Next

            sr.Write(vbCrLf)
            rs.MoveNext()
        End While
        sr.Close()
        rs.Close()
        sr = Nothing
        rs = Nothing

        ' Registration numbers are written under a fixed file name, the same name btnUpload1
        ' offers as its default.
        rs = DB.OpenRecordset("t_登録番号一覧")
        strSavePath = fb.SelectedPath & "\" & "Jigyousya-Jouhou.csv"
        sr = New System.IO.StreamWriter(strSavePath, False, str)
        i = rs.Fields.Count
        j = i - 1

        For cnt As Integer = 0 To i - 1
            FieldValue = rs.Fields(cnt).Name
            If FieldValue.IndexOf(""""c) > -1 OrElse _
                FieldValue.IndexOf(","c) > -1 OrElse _
                FieldValue.IndexOf(vbCr) > -1 OrElse _
                FieldValue.IndexOf(vbLf) > -1 OrElse _
                FieldValue.StartsWith(" ") OrElse _
                FieldValue.StartsWith(vbTab) OrElse _
                FieldValue.EndsWith(" ") OrElse _
                FieldValue.EndsWith(vbTab) Then
                'セルの値に「"」「,」「改行」「空白」がある場合
                '「"」を「""」とエスケープし、全体を「"」で囲む
                If FieldValue.IndexOf(""""c) > -1 Then
                    FieldValue = FieldValue.Replace("""", """""")
                End If
                FieldValue = """" & FieldValue & """"
            End If
            'データを書き込む
            sr.Write(FieldValue)
            If j > cnt Then
                '最後のデータでなければ、「,」を書き込む
                sr.Write(","c)
            End If
        Next

        sr.Write(vbCrLf)

        While rs.EOF = False

            For cnt As Integer = 0 To i - 1
                item = rs.Fields(cnt).Value
                FieldValue = item.ToString
                If FieldValue.IndexOf(""""c) > -1 OrElse _
                    FieldValue.IndexOf(","c) > -1 OrElse _
                    FieldValue.IndexOf(vbCr) > -1 OrElse _
                    FieldValue.IndexOf(vbLf) > -1 OrElse _
                    FieldValue.StartsWith(" ") OrElse _
                    FieldValue.StartsWith(vbTab) OrElse _
                    FieldValue.EndsWith(" ") OrElse _
                    FieldValue.EndsWith(vbTab) Then
                    'セルの値に「"」「,」「改行」「空白」がある場合
                    '「"」を「""」とエスケープし、全体を「"」で囲む
                    If FieldValue.IndexOf(""""c) > -1 Then
                        FieldValue = FieldValue.Replace("""", """""")
                    End If
                    FieldValue = """" & FieldValue & """"
                End If
                'データを書き込む
                sr.Write(FieldValue)
                If j > cnt Then
                    '最後のデータでなければ、「,」を書き込む
                    sr.Write(","c)
                End If
            Next

            sr.Write(vbCrLf)
            rs.MoveNext()
        End While
        sr.Close()
        rs.Close()
        sr = Nothing
        rs = Nothing

        ' The cursor is only restored on this normal path; the method has no other exit after the
        ' dialog.
        Cursor.Current = cs

        MsgBox("処理が終了しました。")

    End Sub

    ''' <summary>
    ''' Shows the main menu and closes this form. WndProc also routes the window's close command
    ''' here, so closing the window from the title bar behaves the same way.
    ''' </summary>
    Private Sub btnReturn_Click(sender As System.Object, e As System.EventArgs) Handles btnReturn.Click
        'メインメニューフォームを表示
        MainMenu.DefInstance.Show()

        '初期設定フォームを閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports a registration-number CSV in three stages. Every row is checked and added to
    ''' u_登録番号一覧, and the first bad row aborts the import. Two queries then look for duplicates
    ''' inside the file and against existing data. Only if both are empty are the staged rows copied
    ''' to t_登録番号一覧.
    ''' </summary>
    Private Sub btnUpload1_Click(sender As System.Object, e As System.EventArgs) Handles btnUpload1.Click
        Dim dlg As New OpenFileDialog
        Dim ArrMotouri(,) As String
        Dim cs As Cursor
        Dim rs As Recordset
        Dim i As Integer, j As Integer
        Dim sr As System.IO.StreamReader
        ' The seed "#" only makes the While test pass on the first round; the real end test is the
        ' check right after ReadLine.
        Dim str As String = "#"
        Dim s1 As String, s2 As String

        dlg.FileName = "Jigyousya-Jouhou.csv"
        dlg.Filter =
            "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.Title = "事業者情報のCSVファイルを選択してください"
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() <> DialogResult.OK Then
            MsgBox("処理を中止します")
            Exit Sub
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        ''CSVのアップロード
        '''''''''''''''''''''''''''''''''''''''''''''''''''

        cs = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' Reading uses Encoding.Default, so the file must be in the system's default code page.
        sr = New System.IO.StreamReader(dlg.FileName, System.Text.Encoding.Default)

        '元売マスターの取り込み
        ArrMotouri = GetArrMotouri()

        ' The staging table is emptied first, so the duplicate-check queries and the final INSERT
        ' see only this file's rows.
        DB.Execute("DELETE * FROM u_登録番号一覧;")
        rs = DB.OpenRecordset("u_登録番号一覧")
        i = 0
        While str IsNot Nothing
            str = sr.ReadLine
            ' In VB a Nothing string compares equal to "", so a blank line ends the import just
            ' like end of file, and any rows after a blank line are ignored.
            If str = Nothing Then Exit While
            i += 1
            If i = 1 Then
                '1行目を読む
                '変数iのカウントだけで使う。
            Else
                '2行目以降を読む
                Dim temp() As String = (New FileIO.TextFieldParser(New System.IO.StringReader(str)) With {.Delimiters = {","}}).ReadFields()
                ' The CSV needs at least 8 columns, of which columns 0 and 5 are ignored. Columns
                ' 1 (number) and 4 (phone) are made half-width; columns 2 (name), 3 (address), 6
                ' (supplier) and 7 (classification) are made full-width; all are trimmed. Empty
                ' cells leave their slot as Nothing.
                Dim temp2(5) As String

                If temp(1) <> "" Then
                    temp2(0) = Trim(StrConv(temp(1), VbStrConv.Narrow))
                End If
                If temp(2) <> "" Then
                    temp2(1) = Trim(StrConv(temp(2), VbStrConv.Wide))
                End If
                If temp(3) <> "" Then
                    temp2(2) = Trim(StrConv(temp(3), VbStrConv.Wide))
                End If
                If temp(4) <> "" Then
                    temp2(3) = Trim(StrConv(temp(4), VbStrConv.Narrow))
                End If
                If temp(6) <> "" Then
                    temp2(4) = Trim(StrConv(temp(6), VbStrConv.Wide))
                End If
                If temp(7) <> "" Then
                    temp2(5) = Trim(StrConv(temp(7), VbStrConv.Wide))
                End If

                'エラーが発生した場合、中止する
                'エラーに対するメッセージを表示する
                '0番目のエラー
                If Mid(temp2(0), 3, 1) <> "-" Or _
                    Mid(temp2(0), 8, 1) <> "-" Or _
                    Mid(temp2(0), 11, 1) <> "-" Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号が規定の形式ではありません。" & Chr(13) & "ご確認ください。" & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '1番目のエラー
                If Not IsNumeric(Mid(temp2(0), 1, 2)) OrElse (CInt(Mid(temp2(0), 1, 2)) < 1 Or CInt(Mid(temp2(0), 1, 2)) > 47) Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号（県コード）の数値が違います。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号（県コード）エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '2番目のエラー
                If Not IsNumeric(Mid(temp2(0), 9, 2)) OrElse (CInt(Mid(temp2(0), 9, 2)) < 1 Or CInt(Mid(temp2(0), 9, 2)) > 15 Or CInt(Mid(temp2(0), 9, 2)) = 9 Or CInt(Mid(temp2(0), 9, 2)) = 12) Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号（元売コード）の数値が違います。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号（元売コード）エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '3番目のエラー
                If CInt(Mid(temp2(0), 9, 2)) = 6 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号内（元売コード）の数値６は登録できません。" & Chr(13) & "このコードに該当する元売は、旧（株）ジャパンエナジーです。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号（元売コード）エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '4番目のエラー
                If CInt(Mid(temp2(0), 9, 2)) = 14 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号内（元売コード）の数値１４は登録できません。" & Chr(13) & "このコードに該当する元売は、ＭＯＣです。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号（元売コード）エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '5番目のエラー
                If CInt(Mid(temp2(0), 9, 2)) = 8 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号（元売コード）の数値８は登録できません。" & Chr(13) & "このコードに該当する元売は、旧九州石油（株）です。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号（元売コード）エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '6番目のエラー
                If Len(temp2(0)) <> 12 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "登録番号の桁数が違います。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "登録番号桁オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '7番目のエラー
                If Len(temp2(1)) > 30 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "事業所名称が３０文字を越えています。" & Chr(13) & "全角３０文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "事業所名称の文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '8番目のエラー
                If Len(temp2(2)) > 44 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "事業所住所が４４文字を越えています。" & Chr(13) & "全角４４文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "事業所住所の文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '9番目のエラー
                If Len(temp2(4)) > 24 Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "直近供給先が２４文字を越えています。" & Chr(13) & "全角２４文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "直近供給先の文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '10番目のエラー
                If temp2(5) <> "二者" And temp2(5) <> "三者" And temp2(5) <> "四者" Then
                    MsgBox("このデータは事業所情報ですか？" & Chr(13) & "二者、三者、四者以外の言葉が入っています。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "二者三者四者の別エラー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If

                ' The supplier is stored only when the classification is not 二者; otherwise that
                ' field is left unset.
                rs.AddNew()
                rs.Fields("登録番号").Value = temp2(0)
                rs.Fields("名称").Value = temp2(1)
                rs.Fields("所在地").Value = temp2(2)
                rs.Fields("電話番号").Value = temp2(3)
                If temp2(5) <> "二者" Then
                    rs.Fields("直近供給先").Value = temp2(4)
                End If
                rs.Fields("二者三者の別").Value = temp2(5)
                ' ArrMotouri rows start at index 1. Codes are compared as integers, so "05"
                ' matches a master code of 5. If several rows match, the last one wins; if none
                ' matches, 系列名 is left unset.
                For j = 1 To ArrMotouri.GetUpperBound(0)
                    If CInt(Mid(rs.Fields("登録番号").Value, 9, 2)) = CInt(ArrMotouri(j, 0).ToString) Then
                        rs.Fields("系列名").Value = ArrMotouri(j, 1).ToString
                    End If
                Next
                rs.Update(1, False)

            End If

        End While

        rs.Close()
        rs = Nothing

        ' The query's rows are assumed to list duplicated numbers next to each other. s2 holds the
        ' previous number, so a run like A, A, B is listed as A then B. Equal numbers that are not
        ' adjacent would be listed twice.
        rs = DB.OpenRecordset("u_登録番号一覧の重複チェック")
        If rs.EOF = False Then
            s1 = ""
            s2 = ""
            While rs.EOF = False
                If rs.Fields("登録番号").Value <> s2 Then
                    s1 = s1 & "　" & rs.Fields("登録番号").Value & Chr(13)
                    s2 = rs.Fields("登録番号").Value
                End If
                rs.MoveNext()
            End While
            MsgBox("新規データ内でダブりがあります。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラーとなった登録番号：" & Chr(13) & s1 & Chr(13) & "作業を中止します。", , "登録番号のダブりエラー")
            ' Aborting here leaves the staged rows in u_登録番号一覧 and writes nothing to t_登録番号一覧; the
            ' next run empties the staging table again.
            sr.Close()
            rs.Close()
            rs = Nothing

            Cursor.Current = cs
            Exit Sub
        Else
            rs.Close()
            rs = Nothing
        End If

        ' Same listing as above, but against numbers already in the live data; an empty result
        ' lets the import go ahead.
        rs = DB.OpenRecordset("u_登録番号一覧と既存データの重複チェック")
        If rs.EOF = False Then
            s1 = ""
            s2 = ""
            While rs.EOF = False
                If rs.Fields("登録番号").Value <> s2 Then
                    s1 = s1 & "　" & rs.Fields("登録番号").Value & Chr(13)
                    s2 = rs.Fields("登録番号").Value
                End If
                rs.MoveNext()
            End While
            MsgBox("新規と既存のデータとの間に登録番号のダブりがあります。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラーとなった登録番号：" & Chr(13) & s1 & Chr(13) & "作業を中止します。", , "登録番号のダブりエラー")
            sr.Close()
            rs.Close()
            rs = Nothing

            Cursor.Current = cs
            Exit Sub
        Else
            rs.Close()
            rs = Nothing

            ' Each number gets "-A" appended on the way into the live table, so the staged
            ' 13-1234-05-1 is stored as 13-1234-05-1-A.
            DB.Execute("INSERT INTO t_登録番号一覧 ( 登録番号, 名称, 所在地, 電話番号, 系列名, 直近供給先, 二者三者の別 ) SELECT [登録番号] & " & """-A""" & " AS 登録番号12, u_登録番号一覧.名称, u_登録番号一覧.所在地, u_登録番号一覧.電話番号, u_登録番号一覧.系列名, u_登録番号一覧.直近供給先, u_登録番号一覧.二者三者の別 FROM u_登録番号一覧;")

            sr.Close()
            Cursor.Current = cs
            MsgBox("処理が終了しました。")

        End If

    End Sub

    ''' <summary>
    ''' Buyer CSV import, following the same staging, checking, duplicate-query and append sequence
    ''' as btnUpload1, without the registration-number format checks.
    ''' </summary>
    Private Sub btnUpload2_Click(sender As System.Object, e As System.EventArgs) Handles btnUpload2.Click
        Dim dlg As New OpenFileDialog
        Dim i As Integer
        Dim sr As System.IO.StreamReader
        Dim cs As Cursor
        Dim str As String = "#"
        Dim rs As Recordset
        Dim s1 As String, s2 As String

        dlg.FileName = "Kounyusya-Jouhou.csv"
        dlg.Filter =
            "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.Title = "購入者情報のCSVファイルを選択してください"
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() <> DialogResult.OK Then
            MsgBox("処理を中止します")
            Exit Sub
        End If

        cs = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        sr = New System.IO.StreamReader(dlg.FileName, System.Text.Encoding.Default)

        DB.Execute("DELETE * FROM u_購入者一覧;")
        rs = DB.OpenRecordset("u_購入者一覧")
        i = 0
        While str IsNot Nothing
            str = sr.ReadLine
            If str = Nothing Then Exit While
            i += 1
            If i = 1 Then

            Else
                '2行目以降を読む
                Dim temp() As String = (New FileIO.TextFieldParser(New System.IO.StringReader(str)) With {.Delimiters = {","}}).ReadFields()
                ' The CSV needs at least 6 columns; column 0 is ignored. Name (1), address (2) and
                ' union name (4) are made full-width. Furigana (5) and phone (3) are made
                ' half-width. All are trimmed, and empty cells stay Nothing.
                Dim temp2(4) As String

                If temp(1) <> "" Then
                    temp2(0) = Trim(StrConv(temp(1), VbStrConv.Wide))
                End If
                If temp(5) <> "" Then
                    temp2(1) = Trim(StrConv(temp(5), VbStrConv.Narrow))
                End If
                If temp(2) <> "" Then
                    temp2(2) = Trim(StrConv(temp(2), VbStrConv.Wide))
                End If
                If temp(3) <> "" Then
                    temp2(3) = Trim(StrConv(temp(3), VbStrConv.Narrow))
                End If
                If temp(4) <> "" Then
                    temp2(4) = Trim(StrConv(temp(4), VbStrConv.Wide))
                End If


                'エラーが発生した場合、中止する
                'エラーに対するメッセージを表示する
                '0番目のエラー
                If Len(temp2(0)) > 42 Then
                    MsgBox("このデータは購入者情報ですか？" & Chr(13) & "購入者の氏名が４２文字を越えています。" & Chr(13) & "全角４２文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "氏名の文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '1番目のエラー
                If Len(temp2(1)) > 55 Then
                    MsgBox("このデータは購入者情報ですか？" & Chr(13) & "フリガナが５５文字を越えています。" & Chr(13) & "半角５５文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "フリガナの文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '2番目のエラー
                If Len(temp2(2)) > 44 Then
                    MsgBox("このデータは購入者情報ですか？" & Chr(13) & "購入者の住所が４４文字を越えています。" & Chr(13) & "全角４４文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "住所の文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If
                '4番目のエラー
                If Len(temp2(4)) > 18 Then
                    MsgBox("このデータは購入者情報ですか？" & Chr(13) & "所属農林漁協等組合名が１８文字を越えています。" & Chr(13) & "全角１８文字以内でお願いします。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラー行：" & i & "行目" & Chr(13) & Chr(13) & "作業を中止します。", , "所属農林漁協当組合名の文字数オーバー")
                    sr.Close()
                    rs.Close()
                    Cursor.Current = cs
                    Exit Sub
                End If


                rs.AddNew()
                rs.Fields("氏名").Value = temp2(0)
                ' Missing furigana and union names are written as "" rather than left unset; name,
                ' address and phone are assigned as they are.
                If IsNothing(temp2(1)) Then
                    rs.Fields("フリガナ").Value = ""
                Else
                    rs.Fields("フリガナ").Value = temp2(1)
                End If
                rs.Fields("所在地").Value = temp2(2)
                rs.Fields("電話番号").Value = temp2(3)
                If IsNothing(temp2(4)) Then
                    rs.Fields("所属農林漁協等組合名").Value = ""
                Else
                    rs.Fields("所属農林漁協等組合名").Value = temp2(4)
                End If
                rs.Update(1, False)

            End If

        End While

        ' Only the recordset is closed here; the reader stays open until one of the exits below
        ' closes it.
        rs.Close()

        ' Duplicates inside the file are listed by name. As in btnUpload1, a name is listed once
        ' only if its repeats come back next to each other.
        rs = DB.OpenRecordset("u_購入者一覧の重複チェック")
        If rs.EOF = False Then
            s1 = ""
            s2 = ""
            While rs.EOF = False
                If rs.Fields("氏名").Value <> s2 Then
                    s1 = s1 & "　" & rs.Fields("氏名").Value & Chr(13)
                    s2 = rs.Fields("氏名").Value
                End If
                rs.MoveNext()
            End While
            MsgBox("新規データ内でダブりがあります。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラーとなった購入者：" & Chr(13) & s1 & Chr(13) & "作業を中止します。", , "購入者のダブりエラー")
            sr.Close()
            rs.Close()
            Cursor.Current = cs
            Exit Sub
        Else
            rs.Close()
        End If

        rs = DB.OpenRecordset("u_購入者一覧と既存データの重複チェック")
        If rs.EOF = False Then
            s1 = ""
            s2 = ""
            While rs.EOF = False
                If rs.Fields("氏名").Value <> s2 Then
                    s1 = s1 & "　" & rs.Fields("氏名").Value & Chr(13)
                    s2 = rs.Fields("氏名").Value
                End If
                rs.MoveNext()
            End While
            MsgBox("新規と既存のデータとの間にダブりがあります。" & Chr(13) & "ご確認ください。" & Chr(13) & Chr(13) & "エラーとなった購入者：" & Chr(13) & s1 & Chr(13) & "作業を中止します。", , "購入者のダブりエラー")
            sr.Close()
            rs.Close()
            Cursor.Current = cs
            Exit Sub
        Else
            rs.Close()

            ' Unlike the registration-number import, values are copied unchanged, with no suffix
            ' added.
            DB.Execute("INSERT INTO t_購入者一覧 ( 氏名, 所在地, 電話番号, 所属農林漁協等組合名, フリガナ ) SELECT u_購入者一覧.氏名, u_購入者一覧.所在地, u_購入者一覧.電話番号, u_購入者一覧.所属農林漁協等組合名, u_購入者一覧.フリガナ FROM u_購入者一覧;")

            sr.Close()
            Cursor.Current = cs
            MsgBox("処理が終了しました。")

        End If

    End Sub

    ''' <summary>
    ''' Merges data from another database file in stages. The file name is checked, then every
    ''' registration-number and buyer conflict is confirmed before anything is written. After that
    ''' it appends registration numbers, appends buyers and maps their SEQ values, merges groups and
    ''' maps their numbers, and copies group memberships through those maps. Finally it removes
    ''' repeated membership pairs from the current table.
    ''' </summary>
    Private Sub btnUpload3_Click(sender As System.Object, e As System.EventArgs) Handles btnUpload3.Click
        Dim dlg As New OpenFileDialog
        Dim grselect(1000) As String
        Dim cs As Cursor = Cursor.Current
        Dim DB2 As DAO.Database
        Dim rs1 As DAO.Recordset, rs2 As DAO.Recordset
        Dim Flag As String
        Dim Orikomi As Int16
        Dim i As Integer
        '以下の３つの配列は状態を見ながらDimを決める。
        '大きすぎても遅くなる。
        Dim arr_基本(2, 10000) As String
        Dim c1 As Integer
        Dim arr_グループ(2, 10000) As String
        Dim c2 As Integer
        Dim arrB1(2, 1000) As Integer
        Dim j As Integer, k As Integer, s As Integer
        ' The code-to-name lookup is loaded once up front and reused for every appended
        ' registration row.
        Dim ArrMotouri(,) As String = GetArrMotouri()

        '''''''''''''''''''
        '''''''''''''''''''
        'MDBのアップロード
        '''''''''''''''''''
        '''''''''''''''''''

        dlg.FileName = "*.mdb"
        dlg.InitialDirectory = "C:\"
        dlg.Filter = "mdbファイル(*.mdb)|*.mdb|すべてのファイル(*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.Title = "前バージョン（Ver2.0または3.0）のmdbファイルを選択してください"
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() <> DialogResult.OK Then
            MsgBox("処理を中止します")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        'ファイル名の形式を一応チェックしておく。
        Dim FileName As String = System.IO.Path.GetFileName(dlg.FileName)
        ' The file name must start with "KOKU-A-DB" but must not be "KOKU-A-DB4.mdb", this version's
        ' own file. For example, "KOKU-A-DB3.mdb" passes.
        If Mid(FileName, 1, 9) = "KOKU-A-DB" Then
            If FileName = "KOKU-A-DB4.mdb" Then
                'バージョン4.0のデータベースファイルである場合
                MsgBox("データベースの形式が違います。処理を中止します。")
                Cursor.Current = cs
                Exit Sub
            End If
        Else
            MsgBox("データベースの形式が違います。処理を中止します。")
            Cursor.Current = cs
            Exit Sub
        End If


        ' From here on the source database is open, and each abort path closes DB2 before leaving.
        DB2 = DAODBEngine_definst.OpenDatabase(dlg.FileName)  'Ver3.0のデータベースを開く

        ' This pass only asks questions and writes nothing. It runs only when the current table
        ' has rows. Answering No aborts the whole merge. Answering Yes lets the merge go on, and
        ' the append loop below repeats the lookup to skip that number.
        rs1 = DB2.OpenRecordset("t_登録番号一覧")   '新規アップロードするデータ
        rs2 = DB.OpenRecordset("t_登録番号一覧")    '既存のデータの一覧
        If rs2.EOF = False Then
            While rs1.EOF = False
                '登録番号１１文字目〜桁数の取得
                If Mid(rs1.Fields("登録番号").Value, 9, 2) = "06" Then
                    '登録番号の元売コード部分（９文字目〜１０文字目）が06の場合、
                    '登録番号の９文字目〜１０文字目を「02」に変換し、それ以降の文字列
                    '（登録番号１１文字目〜桁数）を結合した文字を定義する。
                    Flag = Mid(rs1.Fields("登録番号").Value, 1, 8) & "02" & Mid(rs1.Fields("登録番号").Value, 11, Len(rs1.Fields("登録番号").Value) - 10)
                Else
                    '登録番号の元売コード部分（９文字目〜１０文字目）が06以外の場合、そのまま定義する。
                    Flag = rs1.Fields("登録番号").Value
                End If
                ' The inner scan leaves rs2 at EOF, so it is rewound for every source row. The
                ' check therefore costs source rows × existing rows.
                rs2.MoveFirst()
                While rs2.EOF = False
                    If rs2.Fields("登録番号").Value = (Flag) Then
                        If Mid(rs1.Fields("登録番号").Value, 9, 2) = "06" Then
                            If MsgBox("登録番号【" & rs1.Fields("登録番号").Value & "】は" & Chr(13) & "元売コード自動変換（06→02）後、現在登録済みのものと重複します。" & Chr(13) & "このまま続けますか？", MsgBoxStyle.YesNo, "登録番号の重複エラー") = vbNo Then
                                MsgBox("処理を中止します。")
                                rs2.Close()
                                DB2.Close()
                                Cursor.Current = cs
                                Exit Sub
                            End If
                            MsgBox("処理を続行します。" & vbCr & "ただし登録番号【" & rs1.Fields("登録番号").Value & "】は追加されません。")
                        Else
                            If MsgBox("登録番号【" & rs1.Fields("登録番号").Value & "】は重複しています。" & Chr(13) & "このまま続けますか？", MsgBoxStyle.YesNo, "登録番号の重複エラー") = vbNo Then
                                MsgBox("処理を中止します。")
                                rs2.Close()
                                DB2.Close()
                                Cursor.Current = cs
                                Exit Sub
                            End If
                            MsgBox("処理を続行します。" & vbCr & "ただし登録番号【" & rs1.Fields("登録番号").Value & "】は追加されません。")
                        End If
                        ' Only the first matching existing row triggers a prompt per source row.
                        Exit While
                    End If
                    rs2.MoveNext()
                End While
                rs1.MoveNext()
            End While
        End If
        rs1.Close()
        rs2.Close()
        rs1 = Nothing
        rs2 = Nothing

        ' Buyers count as the same only when name, address and phone all match; as above, this
        ' pass only asks and never writes.
        rs1 = DB2.OpenRecordset("t_購入者一覧")     '新規アップロードするデータ
        rs2 = DB.OpenRecordset("t_購入者一覧")      '既存のデータの一覧
        If rs2.EOF = False Then
            While rs1.EOF = False
                rs2.MoveFirst()
                While rs2.EOF = False
                    If rs2.Fields("氏名").Value = rs1.Fields("氏名").Value And _
                        rs2.Fields("所在地").Value = rs1.Fields("所在地").Value And _
                        rs2.Fields("電話番号").Value = rs1.Fields("電話番号").Value Then
                        If MsgBox("購入者【" & rs1.Fields("氏名").Value & "】は重複しています。" & Chr(13) & "このまま続けますか？", MsgBoxStyle.YesNo, "購入者の重複エラー") = vbNo Then
                            MsgBox("処理を中止します。")
                            rs2.Close()
                            DB2.Close()
                            Cursor.Current = cs
                            Exit Sub
                        End If
                        MsgBox("処理を続行します。" & vbCr & "ただし購入者【" & rs1.Fields("氏名").Value & "】は追加されません。")
                        Exit While
                    End If
                    rs2.MoveNext()
                End While
                rs1.MoveNext()
            End While
        End If
        rs1.Close()
        rs2.Close()
        rs1 = Nothing
        rs2 = Nothing

        '''''''''''''''''''''''''''''''''''''''''''''''
        ''T_登録番号一覧を新しいDBに追記

        rs1 = DB2.OpenRecordset("t_登録番号一覧")   '新規アップロードするデータ
        ' For each source number, the number as it will be stored (06 remapped to 02) is added
        ' unless it is already present or the source code is 14. Source numbers with code 06 or 02
        ' may also add a flagged copy under the unmapped number.
        While rs1.EOF = False
            '登録番号の元売コード部分（９文字目〜１０文字目）に「06」があったら、９文字目〜１０文字目を「02」に書き換える
            If Mid(rs1.Fields("登録番号").Value, 9, 2) = "06" Then
                Flag = Mid(rs1.Fields("登録番号").Value, 1, 8) & "02" & Mid(rs1.Fields("登録番号").Value, 11, Len(rs1.Fields("登録番号").Value) - 10)
            Else
                Flag = rs1.Fields("登録番号").Value
            End If
            '既存の同じ登録番号があったら追加しない処理
            Orikomi = 0
            ' rs2 is reopened for every source row, so rows appended in earlier rounds are seen,
            ' and a number repeated within the source is added only once.
            rs2 = DB.OpenRecordset("t_登録番号一覧")
            While rs2.EOF = False
                If rs2.Fields("登録番号").Value = Flag Then
                    Orikomi = 999
                    Exit While
                End If
                rs2.MoveNext()
            End While
            rs2.Close()
            rs2 = Nothing

            '登録番号１１文字目に14が見えたら追加しない処理
            If Mid(rs1.Fields("登録番号").Value, 9, 2) = "14" Then
                Orikomi = 999
            End If

            If Orikomi = 0 Then
                rs2 = DB.OpenRecordset("t_登録番号一覧")
                rs2.AddNew()
                rs2.Fields("登録番号").Value = Flag
                rs2.Fields("名称").Value = rs1.Fields("名称").Value
                rs2.Fields("所在地").Value = rs1.Fields("所在地").Value
                rs2.Fields("電話番号").Value = rs1.Fields("電話番号").Value
                '文字列を数字に書き換える必要あり。
                If CInt(Mid(rs1.Fields("登録番号").Value, 9, 2)) = CInt("06") Then
                    For c = 1 To ArrMotouri.GetUpperBound(0)
                        If CInt(ArrMotouri(c, 0).ToString) = CInt("02") Then
                            rs2.Fields("系列名").Value = ArrMotouri(c, 1).ToString
                        End If
                    Next
                Else
                    For c = 1 To ArrMotouri.GetUpperBound(0)
                        If CInt(Mid(rs1.Fields("登録番号").Value, 9, 2)) = CInt(ArrMotouri(c, 0).ToString) Then
                            rs2.Fields("系列名").Value = ArrMotouri(c, 1).ToString
                        End If
                    Next
                End If

                rs2.Fields("直近供給先").Value = rs1.Fields("直近供給先").Value
                rs2.Fields("二者三者の別").Value = rs1.Fields("二者三者の別").Value

                ' Only source code 08 sets 新旧フラグ on the remapped row; for other codes the field
                ' keeps its default.
                If Mid(rs1.Fields("登録番号").Value, 9, 2) = "08" Then
                    '登録番号の元売コードが08（旧九石）の場合、新旧フラグをオンにする
                    rs2.Fields("新旧フラグ").Value = True
                End If

                rs2.Update(1, False)
                rs2.Close()
                rs2 = Nothing
            End If

            ' Orikomi is reset here, so this step runs even when the first append was skipped. It
            ' adds the source number unchanged, with 新旧フラグ True and 系列名 copied from the source,
            ' unless a flagged row with that exact number already exists. A 06 number thus gives a
            ' 02 row plus a flagged 06 row.
            If Mid(rs1.Fields("登録番号").Value, 9, 2) = "06" Or Mid(rs1.Fields("登録番号").Value, 9, 2) = "02" Then
                '組換え後の登録番号の数字が06（現ジパン）または02（JX）の場合、
                '新旧フラグの既存登録番号が、すでに登録されているかチェックする処理
                Orikomi = 0
                rs2 = DB.OpenRecordset("t_登録番号一覧")
                While rs2.EOF = False
                    If rs2.Fields("登録番号").Value = rs1.Fields("登録番号").Value And _
                        rs2.Fields("新旧フラグ").Value = True Then
                        Orikomi = 999
                        Exit While
                    End If
                    rs2.MoveNext()
                End While
                rs2.Close()
                rs2 = Nothing

                '登録番号または新旧フラグがすでに登録されている場合、あらたに追加しない処理
                If Orikomi = 0 Then
                    rs2 = DB.OpenRecordset("t_登録番号一覧")
                    rs2.AddNew()
                    rs2.Fields("登録番号").Value = rs1.Fields("登録番号").Value
                    rs2.Fields("名称").Value = rs1.Fields("名称").Value
                    rs2.Fields("所在地").Value = rs1.Fields("所在地").Value
                    rs2.Fields("電話番号").Value = rs1.Fields("電話番号").Value
                    rs2.Fields("系列名").Value = rs1.Fields("系列名").Value
                    rs2.Fields("直近供給先").Value = rs1.Fields("直近供給先").Value
                    rs2.Fields("二者三者の別").Value = rs1.Fields("二者三者の別").Value
                    rs2.Fields("新旧フラグ").Value = True

                    rs2.Update(1, False)
                    rs2.Close()
                    rs2 = Nothing
                End If
            End If

            rs1.MoveNext()
        End While

        rs1.Close()
        rs1 = Nothing

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        ''T_購入者一覧を新しいDBに追記
        rs1 = DB2.OpenRecordset("t_購入者一覧")     '新規アップロードするデータ
        ' rs2 stays open for the whole buyer loop, so rows it appends are found by later scans,
        ' and a buyer repeated within the source is added only once.
        rs2 = DB.OpenRecordset("t_購入者一覧")      '既存のデータの一覧
        k = 0
        If rs1.EOF = False Then
            While rs1.EOF = False
                Orikomi = 0
                ' MoveFirst on an empty DAO recordset raises an error, hence the RecordCount
                ' guard; the EOF test then picks the empty-table branch.
                If rs2.RecordCount <> 0 Then
                    rs2.MoveFirst()
                End If
                If rs2.EOF = True Then
                    '既存のデータがからの場合の処理（多くの場合）
                Else
                    rs2.MoveFirst()
                    ' This scan has no early exit and runs through all current buyers, with any
                    ' match marking the source buyer as already present.
                    While rs2.EOF = False
                        If rs2.Fields("氏名").Value = rs1.Fields("氏名").Value And _
                            rs2.Fields("所在地").Value = rs1.Fields("所在地").Value And _
                            rs2.Fields("電話番号").Value = rs1.Fields("電話番号").Value Then
                            Orikomi = 999
                        End If
                        rs2.MoveNext()
                    End While
                End If

                If Orikomi = 0 Then
                    rs2.AddNew()
                    rs2.Fields("氏名").Value = rs1.Fields("氏名").Value
                    rs2.Fields("所在地").Value = rs1.Fields("所在地").Value
                    rs2.Fields("電話番号").Value = rs1.Fields("電話番号").Value

                    ' A Null union name or furigana in the source becomes "" in the current table.
                    If Not IsDBNull(rs1.Fields("所属農林漁協等組合名").Value) Then
                        rs2.Fields("所属農林漁協等組合名").Value = rs1.Fields("所属農林漁協等組合名").Value
                    Else
                        rs2.Fields("所属農林漁協等組合名").Value = ""
                    End If

                    If Not IsDBNull(rs1.Fields("フリガナ").Value) Then
                        rs2.Fields("フリガナ").Value = rs1.Fields("フリガナ").Value
                    Else
                        rs2.Fields("フリガナ").Value = ""
                    End If

                    rs2.Update(1, False)
                End If

                DB.TableDefs.Refresh()
                rs1.MoveNext()
            End While

            DB.TableDefs.Refresh()
            ' This second pass builds the buyer SEQ map for all source buyers, whether they were
            ' just added or already present. A source buyer that matches several current rows gets
            ' several pairs, and the membership lookup uses the first. k ends as the pair count.
            rs1.MoveFirst()
            '''''ここから
            While rs1.EOF = False
                rs2.MoveFirst()
                While rs2.EOF = False
                    If rs2.Fields("氏名").Value = rs1.Fields("氏名").Value And _
                        rs2.Fields("所在地").Value = rs1.Fields("所在地").Value And _
                        rs2.Fields("電話番号").Value = rs1.Fields("電話番号").Value Then

                        k += 1
                        arr_基本(1, k) = rs2.Fields("SEQ_購入者").Value 'Ver.4.0のSEQ_購入者
                        arr_基本(2, k) = rs1.Fields("SEQ_購入者").Value 'Ver.3.0のSEQ_購入者
                    End If
                    rs2.MoveNext()
                End While
                rs1.MoveNext()
            End While

        End If
        '''''ここまで

        rs1.Close()
        rs2.Close()
        rs1 = Nothing
        rs2 = Nothing

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        ''T_グループを新しいDBに追記

        rs1 = DB2.OpenRecordset("t_グループ一覧")
        rs2 = DB.OpenRecordset("t_グループ一覧")

        i = 0

        ' Groups are matched by name. A match records a (current number, source number) pair and
        ' is not inserted again. A new group is added with the source number kept in 旧グループ番号, so
        ' the pass below can map it.
        If rs1.EOF = False Then
            While rs1.EOF = False
                Orikomi = 0
                If rs2.RecordCount <> 0 Then
                    rs2.MoveFirst()

                    While rs2.EOF = False
                        If rs2.Fields("グループ名").Value = rs1.Fields("グループ名").Value Then
                            Orikomi = 999
                            i += 1
                            arr_グループ(1, i) = rs2.Fields("グループ番号").Value 'Ver.4.0の旧番号
                            arr_グループ(2, i) = rs1.Fields("グループ番号").Value 'Ver.3.0の旧番号
                            Exit While
                        End If
                        rs2.MoveNext()
                    End While
                End If

                If Orikomi = 0 Then
                    rs2.AddNew()
                    rs2.Fields("グループ名").Value = rs1.Fields("グループ名").Value
                    rs2.Fields("旧グループ番号").Value = rs1.Fields("グループ番号").Value

                    rs2.Update(1, False)
                End If

                rs1.MoveNext()
            End While
            DB.TableDefs.Refresh()
            ' Every current group is then added to the map with its 旧グループ番号, or 0 when it has
            ' none. Pairs from the name matches above come first, and the lookup takes the first
            ' match, so those pairs win.
            rs2.MoveFirst()
            While rs2.EOF = False
                i += 1
                arr_グループ(1, i) = rs2.Fields("グループ番号").Value 'Ver.4.0の旧番号
                If IsDBNull(rs2.Fields("旧グループ番号").Value) Then
                    arr_グループ(2, i) = 0
                Else
                    arr_グループ(2, i) = rs2.Fields("旧グループ番号").Value 'Ver.3.0の旧番号
                End If
                rs2.MoveNext()
            End While
        End If
        rs1.Close()
        rs2.Close()
        rs1 = Nothing
        rs2 = Nothing

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        ''T_グループ登録リストを新しいDBに追記

        '上で配列で保存した「SEQ_購入者」と「グループ番号」を参考にして追加していく

        rs1 = DB2.OpenRecordset("t_グループ登録リスト")
        rs2 = DB.OpenRecordset("t_グループ登録リスト")

        j = 0
        '0番目から、更新して使う0番目をあとで呼び出す可能性あり
        If rs1.EOF = False Then
            ' Each source membership becomes a new row. SEQ_購入者 and グループ番号 are translated through
            ' the maps, stopping at the first matching pair. A value with no pair leaves that
            ' field unset on the new row.
            While rs1.EOF = False
                rs2.AddNew()
                For c1 = 1 To k
                    If rs1.Fields("SEQ_購入者").Value = arr_基本(2, c1) Then
                        rs2.Fields("SEQ_購入者").Value = arr_基本(1, c1) 'Ver4.0のSEQになる
                        Exit For
                    End If
                Next
                For c2 = 1 To i
                    If rs1.Fields("グループ番号").Value = arr_グループ(2, c2) Then
                        rs2.Fields("グループ番号").Value = arr_グループ(1, c2) 'Ver.4.0のグループ番号になる
                        Exit For
                    End If
                Next
                rs2.Update(1, False)

                rs1.MoveNext()
            End While

        End If
        rs1.Close()
        rs2.Close()
        rs1 = Nothing
        rs2 = Nothing

        DB.TableDefs.Refresh()
        rs2 = DB.OpenRecordset("t_グループ登録リスト")

        ' Keeps one row per distinct (SEQ_購入者, グループ番号) pair, then empties the table and writes the
        ' pairs back. Duplicates from the migration and any already present are both removed.
        ' arrB1 has room for every row as a distinct pair, with index 0 unused.
        If rs2.RecordCount <> 0 Then

            rs2.MoveFirst()
            j = 0
            Erase arrB1
            ' The array is sized to the row count so it fits even when no two rows repeat; index 0
            ' stays empty as the loops start at 1.
            ReDim arrB1(2, rs2.RecordCount)
            While rs2.EOF = False
                '0番目からでも1番目からでも、arrB1の0番目は空を前提にする
                s = 0
                If j <> 0 Then
                    '0番目は必ず空という前提
                    For c = 1 To j
                        ' Each row is compared against all pairs kept so far. For rows (5,2),
                        ' (5,2), (7,2), the second row is dropped and the pairs kept are (5,2) and
                        ' (7,2).
                        If arrB1(1, c) = rs2.Fields("SEQ_購入者").Value And arrB1(2, c) = rs2.Fields("グループ番号").Value Then
                            s = 999
                            Exit For
                        End If
                    Next
                End If
                '配列の0番目が空になっているようにする。
                If s = 0 Then
                    j += 1
                    arrB1(1, j) = rs2.Fields("SEQ_購入者").Value
                    arrB1(2, j) = rs2.Fields("グループ番号").Value
                End If
                rs2.MoveNext()
            End While

            ' The table is emptied and the kept pairs are written back through the still-open rs2.
            ' A failure between the DELETE and the last Update leaves the table with fewer rows.
            DB.Execute("DELETE * FROM t_グループ登録リスト;")
            For c = 1 To j
                ' For an Integer, Nothing means 0, so a pair whose SEQ_購入者 is 0 is not written
                ' back.
                If arrB1(1, c) <> Nothing Then
                    rs2.AddNew()
                    rs2.Fields("SEQ_購入者").Value = arrB1(1, c)
                    rs2.Fields("グループ番号").Value = arrB1(2, c)
                    rs2.Update(1, False)
                End If
            Next
        End If
        rs2.Close()
        ' The source database is closed only here on the success path; the abort paths close it
        ' themselves.
        DB2.Close()
        Cursor.Current = cs
        MsgBox("処理が終了しました。")

    End Sub

    ''' <summary>
    ''' Reads t_元売M into an array of (row count + 1) × 2, with code in column 0 and name in column
    ''' 1. Row 0 is left empty, matching the callers' loops from 1 to GetUpperBound(0). The loop
    ''' trusts RecordCount as the number of rows, and an empty table gives an array whose loops do
    ''' nothing, so 系列名 stays unset.
    ''' </summary>
    Private Function GetArrMotouri() As String(,)   '元売マスターの取込
        Dim rs As Recordset
        Dim irsr As Integer
        Dim c As Integer
        Dim ArrMotouri(,) As String

        rs = DB.OpenRecordset("t_元売M")
        irsr = rs.RecordCount
        ReDim Preserve ArrMotouri(irsr, 1)
        For c = 1 To irsr
            ArrMotouri(c, 0) = rs.Fields("Code").Value
            ArrMotouri(c, 1) = rs.Fields("元売名").Value
            rs.MoveNext()
        Next c
        rs.Close()
        rs = Nothing
        Return (ArrMotouri)
    End Function

    ''' <summary>
    ''' Catches the window's close command before the default handling runs and clicks the return
    ''' button instead, so the main menu is shown again. The low four bits of WParam are masked off
    ''' before the comparison, so the test matches whatever those bits hold; every other message
    ''' goes to the base class.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        '表示＞閉じるボタンまたはAlt+F4キーが押された時
        If m.Msg = &H112 AndAlso (m.WParam.ToInt64() And &HFFF0) = &HF060 Then
            'Closeやダイアログの表示を行わず、終了ボタンが押されたことにする
            Me.btnReturn.PerformClick()
        Else
            'それ以外は基本の処理をする
            MyBase.WndProc(m)
        End If
    End Sub
End Class
