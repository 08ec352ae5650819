Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh database from the schema, opened as the start opens it, and a
''' person who answers the program's dialogs.
''' </summary>
Module TestSupport

    Public ReadOnly Folder As String = Microsoft.VisualBasic.Compatibility.VB6.GetPath()

    ''' <summary>Makes the database anew from the schema in the program's folder and opens it.</summary>
    Sub NewDatabase()
        Try
            DB.Close()
        Catch
        End Try
        ' A person's machine has a desktop: Mono's file dialog falls back to it when the folder it
        ' last showed is gone.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim path As String = IO.Path.Combine(Folder, "KOKU-A-DB4.mdb")
        IO.File.Delete(path)
        Sqlite(path, IO.File.ReadAllText(IO.Path.Combine(Folder, "KOKU-A-DB4.sql")))
        DB = DAODBEngine_definst.OpenDatabase(Folder & "\KOKU-A-DB4.mdb")
    End Sub

    ''' <summary>Runs SQL on a database file with sqlite3.</summary>
    Sub Sqlite(ByVal path As String, ByVal sql As String)
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, sql)
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & path & """ "".read " & file & """") With {.UseShellExecute = False})
        p.WaitForExit()
        IO.File.Delete(file)
        Assert.Equal(0, p.ExitCode)
    End Sub

    ''' <summary>
    ''' Runs an action while a person answers the dialogs it opens, in turn: "Yes", "No" or "OK"
    ''' click a message box's button, "file:PATH" picks a file and "folder:PATH" a folder.
    ''' Returns the captions and texts of the message boxes, as "caption|text".
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim queue As New Queue(Of String)(answers)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    Dim kind As String = f.GetType().Name
                    If kind = "MessageBoxForm" Then
                        seen.Add(f.Text & "|" & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        Click(f, If(queue.Count > 0 AndAlso Not queue.Peek().Contains(":"), queue.Dequeue(), "OK"))
                        Exit For
                    ElseIf kind = "DialogForm" AndAlso queue.Count > 0 Then
                        Dim a() As String = queue.Dequeue().Split({":"c}, 2)
                        If a(0) = "file" Then
                            Find(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = a(1)
                            Click(f, "Open")
                        Else
                            Dim tree As TreeView = Find(Of TreeView)(f, Function(c) True)
                            Dim node As TreeNode = Nothing
                            For Each n As TreeNode In tree.Nodes(0).Nodes
                                If n.Text = "My Computer" Then n.Expand() : node = n
                            Next
                            For Each n As TreeNode In node.Nodes
                                If CStr(n.Tag) = "/" Then node = n
                            Next
                            For Each part As String In a(1).Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                                node.Expand()
                                Application.DoEvents()
                                For Each n As TreeNode In node.Nodes
                                    If n.Text = part Then node = n : Exit For
                                Next
                            Next
                            tree.SelectedNode = node
                            Click(f, "OK")
                        End If
                        Exit For
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso match(c) Then Return c
            Dim inner As T = Find(c, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Sub Click(ByVal parent As Control, ByVal text As String)
        Find(Of Button)(parent, Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>Shows a form as the program does and lets it load.</summary>
    Function Shown(Of T As Form)(ByVal f As T) As T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Double-clicks a grid as the mouse does, through the grid's own OnDoubleClick.</summary>
    Sub DoubleClick(ByVal g As DataGridView)
        GetType(DataGridView).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {EventArgs.Empty})
    End Sub

    ''' <summary>Types text into a cell of the first row as a person does, and leaves the cell.</summary>
    Sub Typing(ByVal g As DataGridView, ByVal column As Integer, ByVal text As String)
        g.CurrentCell = g.Item(column, 0)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.CurrentCell = g.Item(0, 0)
        g.CancelEdit()
    End Sub

    ''' <summary>The rows of a query, each row its fields joined by "|".</summary>
    Function Rows(ByVal sql As String) As List(Of String)
        Dim l As New List(Of String)
        Dim rs As DAO.Recordset = DB.OpenRecordset(sql)
        Do Until rs.EOF
            Dim v As New List(Of String)
            For i As Integer = 0 To rs.Fields.Count - 1
                v.Add(rs.Fields(i).Value.ToString())
            Next
            l.Add(String.Join("|", v))
            rs.MoveNext()
        Loop
        Return l
    End Function

    Class [Step]
        Public Type As Type
        Public Act As Action(Of Form)
    End Class

    ''' <summary>A step that acts on a form of type T once it is the form on top.</summary>
    Function Use(Of T As Form)(ByVal act As Action(Of T)) As [Step]
        Return New [Step] With {.Type = GetType(T), .Act = Sub(f) act(CType(f, T))}
    End Function

    ''' <summary>
    ''' Runs an action while a person works the modal forms it opens: each step, in turn, waits
    ''' until a form of its type is the last one shown, then acts on it. A step that fails, or
    ''' 20 seconds without one, closes the forms the action opened and fails the test.
    ''' </summary>
    Sub Working(ByVal action As Action, ByVal ParamArray steps() As [Step])
        Dim queue As New Queue(Of [Step])(steps)
        Dim fault As Exception = Nothing
        Dim ticks As Integer = 0
        Dim before As Integer = Application.OpenForms.Count
        Dim t As New Timer With {.Interval = 100}
        Dim giveUp As Action =
            Sub()
                t.Stop()
                For i As Integer = Application.OpenForms.Count - 1 To before Step -1
                    Application.OpenForms(i).Close()
                Next
            End Sub
        AddHandler t.Tick,
            Sub()
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                ticks += 1
                If ticks > 200 Then
                    fault = New TimeoutException("waiting for " & If(queue.Count > 0, queue.Peek().Type.Name, "the end") & " over " & If(top Is Nothing, "", top.Text))
                    giveUp()
                ElseIf queue.Count > 0 AndAlso top IsNot Nothing AndAlso top.GetType() Is queue.Peek().Type Then
                    Dim s As [Step] = queue.Dequeue()
                    ticks = 0
                    top.BeginInvoke(
                        Sub()
                            Try
                                s.Act(top)
                            Catch ex As Exception
                                fault = ex
                                giveUp()
                            End Try
                        End Sub)
                End If
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        If fault IsNot Nothing Then Throw New Exception(fault.Message, fault)
        Assert.Empty(queue)
    End Sub

    ''' <summary>
    ''' Ticks a preview's 全石協控 copy, then its check copy, three times over: the third tick of the check
    ''' copy builds the preview as often as the second.
    ''' </summary>
    Sub TicksBuildAlike(ByVal f As Form)
        Dim viewer As Control = Find(Of Control)(f, Function(c) c.Name = "ReportViewer1")
        Dim builds As Integer
        Dim counts As New List(Of Integer)
        AddHandler viewer.TextChanged, Sub() If viewer.Text <> "" Then builds += 1
        For n As Integer = 1 To 3
            Find(Of CheckBox)(f, Function(c) c.Name = "cbZenseki").Checked = True
            builds = 0
            Find(Of CheckBox)(f, Function(c) c.Name = "cbTest").Checked = True
            counts.Add(builds)
        Next
        Assert.Equal(counts(1), counts(2))
    End Sub

    ''' <summary>The copies in a preview: each REP_TYPE and its number of rows.</summary>
    Function Copies(ByVal preview As String) As String
        Return String.Concat(preview.Split({vbLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("（")).
            GroupBy(Function(l) l.Split(vbTab)(0)).Select(Function(g) g.Key & g.Count()))
    End Function

End Module
