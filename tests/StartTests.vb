''' <summary>
''' Starts the program through Module1.Main. A timer started beforehand acts from inside Main,
''' polling every 100 ms until MainMenu is visible, then records its title and presses CmdEnd.
''' Afterwards no MainMenu remains and DB can no longer open a table.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheMenuAndEndClosesIt()
        NewDatabase()
        Dim title As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                Dim m As MainMenu = Application.OpenForms.OfType(Of MainMenu)().FirstOrDefault()
                If m IsNot Nothing AndAlso m.Visible Then
                    t.Stop()
                    title = m.LblTitle.Text
                    m.CmdEnd.PerformClick()
                End If
            End Sub
        t.Start()
        Module1.Main()
        Assert.Equal("農林漁業用国産Ａ重油　総括表作成支援システム", title)
        Assert.Empty(Application.OpenForms.OfType(Of MainMenu)())
        Assert.ThrowsAny(Of Exception)(Sub() DB.OpenRecordset("t_元号"))
    End Sub

End Class
