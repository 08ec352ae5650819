' Stand-in for DAO, the Jet database engine's object library, which Mono lacks.
' It keeps the database in an SQLite file through Mono.Data.Sqlite and translates the Jet SQL
' that the program sends. Only the members the program calls are here.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.DAO

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
    End Enum

    Public Enum DataTypeEnum
        dbInteger = 3
        dbLong = 4
        dbText = 10
    End Enum

    Public Class DBEngine
        ''' <summary>Opens an existing database file; a missing file is an error.</summary>
        Public Function OpenDatabase(ByVal Name As String) As Database
            Return New Database(Name.Replace("\", "/"))
        End Function
    End Class

    Public Class Database
        Friend Conn As SqliteConnection
        Public ReadOnly TableDefs As TableDefs

        Friend Sub New(ByVal path As String)
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("データベースが見つかりません。", path)
            Conn = New SqliteConnection("Data Source=" & path)
            Conn.Open()
            TableDefs = New TableDefs(Me)
        End Sub

        Public Sub Close()
            Conn.Close()
        End Sub

        Public Sub Execute(ByVal Query As String)
            Command(Query, Nothing).ExecuteNonQuery()
        End Sub

        ''' <summary>A table, a saved query (view) or a SELECT.</summary>
        Public Function OpenRecordset(ByVal Name As String) As Recordset
            Return New Recordset(Me, Name, Nothing)
        End Function

        Public Function CreateQueryDef(ByVal Name As String, ByVal SQLText As String) As QueryDef
            ' Name is ignored and nothing is saved, unlike DAO, where a QueryDef created with a
            ' name is stored in the database.
            Return New QueryDef(Me, SQLText)
        End Function

        Public Function CreateTableDef(ByVal Name As String) As TableDef
            Return New TableDef(Name)
        End Function

        Friend Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Dim cmd As New SqliteCommand(sql, Conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite: PARAMETERS and [name] become bound values, "text" becomes 'text',
        ''' #date# a date text, &amp; the || operator, SELECT TOP n a LIMIT, and Jet's DELETE forms
        ''' (DELETE * FROM t, DELETE t.* FROM(t)) the plain DELETE FROM t.
        ''' </summary>
        Friend Function Command(ByVal sql As String, ByVal params As Parameters) As SqliteCommand
            Dim cmd As New SqliteCommand(Conn)
            Dim sb As New Text.StringBuilder
            Dim i As Integer = Regex.Match(sql, "^\s*PARAMETERS\s[^;]*;", RegexOptions.IgnoreCase).Length
            Dim j As Integer
            Dim s As String
            While i < sql.Length
                Select Case sql(i)
                    Case "'"c
                        j = LiteralEnd(sql, i)
                        sb.Append(sql, i, j - i + 1)
                    Case """"c
                        j = LiteralEnd(sql, i)
                        s = sql.Substring(i + 1, j - i - 1).Replace("""""", """")
                        sb.Append("'" & s.Replace("'", "''") & "'")
                    Case "#"c
                        j = sql.IndexOf("#"c, i + 1)
                        ' Only the date is kept, read by CDate in the current culture; Jet reads
                        ' #...# literals month first and keeps any time in them.
                        sb.Append("'" & CDate(sql.Substring(i + 1, j - i - 1)).ToString("yyyy-MM-dd") & "'")
                    Case "["c
                        j = sql.IndexOf("]"c, i + 1)
                        s = sql.Substring(i + 1, j - i - 1)
                        If params IsNot Nothing AndAlso params.Has(s) Then
                            sb.Append("@" & s)
                            cmd.Parameters.AddWithValue("@" & s, params(s).Bound())
                        Else
                            sb.Append(sql, i, j - i + 1)
                        End If
                    Case "&"c
                        j = i
                        ' SQLite's || gives NULL when either side is NULL, unlike Jet's &, which
                        ' treats Null as an empty string.
                        sb.Append("||")
                    Case Else
                        j = i
                        sb.Append(sql(i))
                End Select
                i = j + 1
            End While
            s = sb.ToString()
            s = Regex.Replace(s, "^\s*DELETE\s+(\S+\s*)?FROM\s*\(([^()]+)\)", "DELETE FROM $2", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "^\s*DELETE\s+\S+\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim top As Match = Regex.Match(s, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then s = "SELECT " & s.Substring(top.Length).Trim().TrimEnd(";"c) & " LIMIT " & top.Groups(1).Value
            cmd.CommandText = s
            Return cmd
        End Function

        Private Shared Function LiteralEnd(ByVal sql As String, ByVal i As Integer) As Integer
            Dim q As Char = sql(i)
            Dim j As Integer = sql.IndexOf(q, i + 1)
            While j + 1 < sql.Length AndAlso sql(j + 1) = q
                j = sql.IndexOf(q, j + 2)
            End While
            Return j
        End Function
    End Class

    Public Class QueryDef
        Private ReadOnly db As Database
        Private ReadOnly sql As String
        Public ReadOnly Parameters As New Parameters

        Friend Sub New(ByVal db As Database, ByVal sql As String)
            Me.db = db
            Me.sql = sql
            Dim m As Match = Regex.Match(sql, "^\s*PARAMETERS\s([^;]*);", RegexOptions.IgnoreCase)
            For Each p As String In m.Groups(1).Value.Split(","c)
                Dim w() As String = p.Trim().Split({" "c}, 2)
                If w(0) <> "" Then Parameters.Add(w(0).Trim("[]".ToCharArray()), If(w.Length > 1, w(1).Trim(), ""))
            Next
        End Sub

        Public Sub Execute()
            db.Command(sql, Parameters).ExecuteNonQuery()
        End Sub

        Public Function OpenRecordset() As Recordset
            Return New Recordset(db, sql, Parameters)
        End Function
    End Class

    Public Class Parameters
        Private ReadOnly items As New Dictionary(Of String, Parameter)(StringComparer.OrdinalIgnoreCase)

        Friend Sub Add(ByVal name As String, ByVal type As String)
            items(name) = New Parameter With {.Type = type}
        End Sub

        Friend Function Has(ByVal name As String) As Boolean
            Return items.ContainsKey(name)
        End Function

        Default Public ReadOnly Property Item(ByVal Name As String) As Parameter
            Get
                Return items(Name)
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Value As Object
        Friend Type As String

        ''' <summary>The value as its declared type, as Jet converts it.</summary>
        Friend Function Bound() As Object
            Select Case Type.ToLowerInvariant()
                Case "long", "integer", "short", "byte" : Return CLng(Value)
                Case "text" : Return CStr(Value)
            End Select
            Return Value
        End Function
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly index As Integer
        Public ReadOnly Name As String
        Friend ReadOnly Type As DataTypeEnum

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer, ByVal name As String)
            Me.rs = rs
            Me.index = index
            Me.Name = name
        End Sub

        Friend Sub New(ByVal name As String, ByVal type As DataTypeEnum)
            Me.Name = name
            Me.Type = type
        End Sub

        Public Property Value() As Object
            Get
                Return rs.GetValue(index)
            End Get
            Set(ByVal v As Object)
                rs.SetValue(index, v)
            End Set
        End Property
    End Class

    Public Class Fields
        Implements IEnumerable
        Private ReadOnly list As New List(Of Field)

        Public ReadOnly Property Count() As Integer
            Get
                Return list.Count
            End Get
        End Property

        ''' <summary>A field by its position or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim f As Field = list.Find(Function(x) String.Equals(x.Name, Index, StringComparison.OrdinalIgnoreCase))
                    If f Is Nothing Then Throw New ArgumentException("このコレクションには項目 '" & Index & "' がありません。")
                    Return f
                End If
                Return list(CInt(Index))
            End Get
        End Property

        Public Sub Append(ByVal [Object] As Field)
            list.Add([Object])
        End Sub

        Friend Function IndexOf(ByVal name As String) As Integer
            Return list.FindIndex(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' The rows are read when it opens. Over one table, by name or by a SELECT of it, AddNew, Edit,
    ''' Update and Delete write back to that table.
    ''' </summary>
    Public Class Recordset
        Private ReadOnly db As Database
        Private ReadOnly table As String
        Private ReadOnly rows As New List(Of Object())
        Private ReadOnly rowids As New List(Of Long)
        Public ReadOnly Fields As New Fields
        Private pos As Integer
        Private buffer As Object()
        Private changed As Boolean()
        Private adding As Boolean
        Private before As Integer

        Friend Sub New(ByVal db As Database, ByVal source As String, ByVal params As Parameters)
            Me.db = db
            Dim kind As Object = db.Scalar("SELECT type FROM sqlite_master WHERE name = @p0", source)
            Dim cmd As SqliteCommand
            If "table".Equals(kind) Then
                table = source
                cmd = New SqliteCommand("SELECT rowid, * FROM [" & source & "]", db.Conn)
            ElseIf "view".Equals(kind) Then
                cmd = New SqliteCommand("SELECT * FROM [" & source & "]", db.Conn)
            Else
                cmd = db.Command(source, params)
                Dim m As Match = Regex.Match(cmd.CommandText, "^\s*SELECT\s.*?\sFROM\s*\(?\s*\[?([^\s\[\]();,]+)\]?\s*\)?\s*(WHERE\b|ORDER\b|;|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Success AndAlso Not Regex.IsMatch(cmd.CommandText, "\b(JOIN|UNION|GROUP)\b", RegexOptions.IgnoreCase) Then
                    table = m.Groups(1).Value
                    cmd.CommandText = Regex.Replace(cmd.CommandText, "^\s*SELECT\s", "SELECT [" & table & "].rowid, ", RegexOptions.IgnoreCase)
                End If
            End If
            ' All rows are copied here when it opens, so rows changed afterwards through Execute
            ' or another recordset are not seen, unlike a DAO dynaset.
            Using r As SqliteDataReader = cmd.ExecuteReader()
                Dim first As Integer = If(table Is Nothing, 0, 1)
                For i As Integer = first To r.FieldCount - 1
                    Fields.Append(New Field(Me, i - first, r.GetName(i)))
                Next
                While r.Read()
                    Dim row(Fields.Count - 1) As Object
                    For i As Integer = 0 To row.Length - 1
                        row(i) = r.GetValue(i + first)
                    Next
                    rows.Add(row)
                    rowids.Add(If(table Is Nothing, 0L, r.GetInt64(0)))
                End While
            End Using
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The full count is known at once, unlike a DAO dynaset or snapshot, whose RecordCount
        ''' counts only the rows reached until MoveLast.
        ''' </summary>
        Public ReadOnly Property RecordCount() As Integer
            Get
                Return rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("カレント レコードがありません。")
            pos += 1
        End Sub

        Public Sub MoveFirst()
            If rows.Count = 0 Then Throw New InvalidOperationException("カレント レコードがありません。")
            pos = 0
        End Sub

        Friend Function GetValue(ByVal i As Integer) As Object
            If buffer IsNot Nothing Then Return buffer(i)
            If pos < 0 OrElse EOF Then Throw New InvalidOperationException("カレント レコードがありません。")
            Return rows(pos)(i)
        End Function

        Friend Sub SetValue(ByVal i As Integer, ByVal v As Object)
            If buffer Is Nothing Then Throw New InvalidOperationException("AddNew または Edit が実行されていません。")
            buffer(i) = If(v, DBNull.Value)
            changed(i) = True
        End Sub

        Private Sub Begin()
            If table Is Nothing Then Throw New InvalidOperationException("このレコードセットは更新できません。")
            ReDim changed(Fields.Count - 1)
        End Sub

        ''' <summary>A new row; an AutoNumber field gets its number at once.</summary>
        Public Sub AddNew()
            Begin()
            ReDim buffer(Fields.Count - 1)
            For i As Integer = 0 To buffer.Length - 1
                buffer(i) = DBNull.Value
            Next
            adding = True
            before = pos
            Dim key As Integer = Fields.IndexOf(CStr(db.Scalar("SELECT name FROM pragma_table_info(@p0) WHERE pk = 1 AND type LIKE 'INTEGER'", table)))
            If key >= 0 Then
                buffer(key) = CLng(db.Scalar("SELECT COALESCE((SELECT seq FROM sqlite_sequence WHERE name = @p0), (SELECT MAX(rowid) FROM [" & table & "]), 0) + 1", table))
                changed(key) = True
            End If
        End Sub

        Public Sub Edit()
            GetValue(0)
            Begin()
            buffer = CType(rows(pos).Clone(), Object())
        End Sub

        Public Sub Update()
            If buffer Is Nothing Then Throw New InvalidOperationException("AddNew または Edit が実行されていません。")
            Dim cmd As New SqliteCommand(db.Conn)
            Dim cols As New List(Of String)
            For i As Integer = 0 To buffer.Length - 1
                If changed(i) Then
                    cols.Add("[" & Fields(i).Name & "]")
                    ' Jet keeps a Date put into a TEXT column as VB's text of it (CStr: 2026/12/05).
                    If TypeOf buffer(i) Is Date AndAlso "TEXT".Equals(db.Scalar("SELECT upper(type) FROM pragma_table_info(@p0) WHERE name = @p1", table, Fields(i).Name)) Then buffer(i) = CStr(buffer(i))
                    cmd.Parameters.AddWithValue("@v" & cols.Count, buffer(i))
                End If
            Next
            If adding Then
                Dim vals As New List(Of String)
                For n As Integer = 1 To cols.Count
                    vals.Add("@v" & n)
                Next
                cmd.CommandText = If(cols.Count = 0, "INSERT INTO [" & table & "] DEFAULT VALUES",
                    "INSERT INTO [" & table & "] (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", vals) & ")")
                cmd.ExecuteNonQuery()
                rows.Add(buffer)
                rowids.Add(CLng(db.Scalar("SELECT last_insert_rowid()")))
                pos = If(before >= rows.Count - 1, rows.Count, before)
            ElseIf cols.Count > 0 Then
                For n As Integer = 1 To cols.Count
                    cols(n - 1) &= " = @v" & n
                Next
                cmd.CommandText = "UPDATE [" & table & "] SET " & String.Join(", ", cols) & " WHERE rowid = " & rowids(pos)
                cmd.ExecuteNonQuery()
                rows(pos) = buffer
            End If
            buffer = Nothing
            adding = False
        End Sub

        ''' <summary>
        ''' Both arguments are ignored; every Update writes at once, as dbUpdateRegular does in DAO.
        ''' </summary>
        Public Sub Update(ByVal UpdateType As Integer, Optional ByVal Force As Boolean = False)
            Update()
        End Sub

        ''' <summary>Deletes the current row; MoveNext then goes to the row after it.</summary>
        Public Sub Delete()
            GetValue(0)
            Begin()
            db.Scalar("DELETE FROM [" & table & "] WHERE rowid = @p0", rowids(pos))
            rows.RemoveAt(pos)
            rowids.RemoveAt(pos)
            pos -= 1
        End Sub

        ''' <summary>
        ''' Empty, so a closed recordset stays usable, unlike DAO, where any use after Close is an
        ''' error.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class TableDef
        Public ReadOnly Name As String
        Public ReadOnly Fields As New Fields

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Function CreateField(ByVal Name As String, ByVal Type As DataTypeEnum, Optional ByVal Size As Integer = 0) As Field
            ' Size is ignored, so text columns get no length limit, unlike DAO, which uses it as
            ' the text field's size.
            Return New Field(Name, Type)
        End Function
    End Class

    ''' <summary>The user tables, read from the database at each use.</summary>
    Public Class TableDefs
        Implements IEnumerable
        Private ReadOnly db As Database

        Friend Sub New(ByVal db As Database)
            Me.db = db
        End Sub

        Private Function List() As List(Of TableDef)
            Dim l As New List(Of TableDef)
            ' Tables whose names start with sqlite_ are left out, unlike DAO, whose TableDefs also
            ' lists Jet's MSys system tables.
            Using r As SqliteDataReader = New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite[_]%' ESCAPE '\' ORDER BY name", db.Conn).ExecuteReader()
                While r.Read()
                    l.Add(New TableDef(r.GetString(0)))
                End While
            End Using
            Return l
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return List().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As TableDef
            Get
                Return List()(Index)
            End Get
        End Property

        Public Sub Refresh()
        End Sub

        Public Sub Delete(ByVal Name As String)
            db.Execute("DROP TABLE [" & Name & "]")
        End Sub

        Public Sub Append(ByVal [Object] As TableDef)
            Dim cols As New List(Of String)
            For Each f As Field In [Object].Fields
                ' Every type but dbText becomes INTEGER, so dbInteger has no 16-bit limit here as
                ' it has in Jet.
                cols.Add("[" & f.Name & "] " & If(f.Type = DataTypeEnum.dbText, "TEXT", "INTEGER"))
            Next
            db.Execute("CREATE TABLE [" & [Object].Name & "] (" & String.Join(", ", cols) & ")")
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function
    End Class

End Namespace
