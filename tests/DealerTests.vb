''' <summary>
''' Dealers (事業所): MainMenu's 事業所情報 opens J_List; its 新規, 修正／削除, 印刷 and 戻る.
''' </summary>
Public Class DealerTests
    Implements IDisposable

    ''' <summary>Adds dealers as (登録番号, 名称, 新旧フラグ) and opens the list from the menu.</summary>
    Private Function OpenList(ParamArray dealers()() As Object) As J_List
        NewDatabase()
        For Each d As Object() In dealers
            ' Values are pasted into the SQL text, so a name must not contain a single quote, and
            ' d(2) goes in unquoted. The other columns get fixed values, among them 系列名 元売07 and
            ' 二者三者の別 三者.
            DB.Execute("INSERT INTO t_登録番号一覧 (登録番号, 名称, 所在地, 電話番号, 系列名, 直近供給先, 二者三者の別, 新旧フラグ) VALUES ('" & d(0) & "', '" & d(1) & "', '所在地', '011-111-1111', '元売07', '供給先', '三者', " & d(2) & ");")
        Next
        Shown(MainMenu.DefInstance)
        Click(MainMenu.DefInstance, "事業所情報")
        Application.DoEvents()
        Return J_List.DefInstance
    End Function

    Private Function Grid() As List(Of String)
        ' This takes the first three cells of each row, joined with |. The tests read them as SEQ,
        ' number and name.
        Return J_List.DefInstance.gvList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & "|" & r.Cells(1).Value & "|" & r.Cells(2).Value)).ToList()
    End Function

    Private Sub Fill(ByVal f As Form, ByVal ParamArray values() As String)
        For i As Integer = 1 To 5
            f.Controls("_TxtDetail_" & i).Text = values(i - 1)
        Next
        Dim c As ComboBox = f.Controls("CmbKubun")
        ' values must hold six items: five texts for _TxtDetail_1 to 5 and the combo item's text.
        ' A text not in the list gives IndexOf -1, which clears the selection; the empty 区分 case
        ' relies on this.
        c.SelectedIndex = c.Items.IndexOf(values(5))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the first form each time works because a closed form leaves OpenForms, so every
        ' test starts with no form open.
        Do While Application.OpenForms.Count > 0
            Application.OpenForms(0).Close()
        Loop
    End Sub

    <Fact>
    Public Sub ListShowsCurrentDealersInSeqOrder()
        Dim l As J_List = OpenList({"01-2345-07-1-A", "甲", "False"}, {"01-2345-08-2", "乙", "True"}, {"01-2345-07-3", "丙", "False"})
        ' The SEQ changes after the list has loaded, so the list is closed and shown again. 乙 is
        ' flagged True and does not appear, and 甲 at SEQ 9 now follows 丙 at 3.
        DB.Execute("UPDATE t_登録番号一覧 SET SEQ_登録番号 = 9 WHERE 名称 = '甲';")
        l.Close()
        l = Shown(J_List.DefInstance)
        Assert.False(MainMenu.DefInstance.Visible)
        Assert.Equal({"3|01-2345-07-3|丙", "9|01-2345-07-1-A|甲"}, Grid())
    End Sub

    <Fact>
    Public Sub ReturnShowsTheMenu()
        Dim l As J_List = OpenList()
        Click(l, "戻る")
        Assert.True(MainMenu.DefInstance.Visible)
        Assert.True(l.IsDisposed)
    End Sub

    <Fact>
    Public Sub NewAddsADealerThatShowsInTheList()
        Click(OpenList(), "新規")
        Dim f As J_shinki = J_shinki.DefInstance
        Fill(f, "01-2345-07-8", "新規石油", "札幌市", "011-222-3333", "供給元", "三者")
        Assert.Equal({"新規登録完了|新規登録が完了しました。事業所一覧画面へ戻ります"}, Answering(Sub() Click(f, "新規登録"), "OK"))
        ' A number typed by hand gets no -A, and 系列名 is filled from the code 07 as 元売07.
        Assert.Equal({"01-2345-07-8|新規石油|札幌市|011-222-3333|元売07|供給元|三者|False"}, Rows("SELECT 登録番号, 名称, 所在地, 電話番号, 系列名, 直近供給先, 二者三者の別, 新旧フラグ FROM t_登録番号一覧;"))
        Assert.True(f.IsDisposed)
        Assert.Equal({"1|01-2345-07-8|新規石油"}, Grid())
    End Sub

    <Fact>
    Public Sub NewRefusesAWrongEntryWithItsMessage()
        Click(OpenList({"01-2345-07-8-A", "既存", "False"}), "新規")
        Dim f As J_shinki = J_shinki.DefInstance
        ' The existing 01-2345-07-8-A makes 01-2345-07-8 a repeat, so the check ignores the -A.
        ' Each wrong entry gives one prompt, the form stays open, and nothing is added.
        For Each c As String() In {
                ({"0123450708", "", "三者", "登録番号エラー"}),
                ({"48-2345-07-8", "", "三者", "登録番号（県コード）エラー"}),
                ({"01-2345-12-8", "", "三者", "登録番号（元売コード）の数値が違います"}),
                ({"01-2345-06-8", "", "三者", "数値６は登録できません"}),
                ({"01-2345-07-89", "", "三者", "登録番号桁オーバー"}),
                ({"01-2345-07-8", "", "三者", "登録番号のダブりエラー"}),
                ({"01-2345-07-9", New String("名"c, 31), "三者", "事業所名称の文字数オーバー"}),
                ({"01-2345-07-9", "", "", "二者三者四者の別エラー"})}
            Fill(f, c(0), c(1), "", "", "", c(2))
            Dim seen As List(Of String) = Answering(Sub() Click(f, "新規登録"), "OK")
            Assert.Single(seen)
            Assert.Contains(c(3), seen(0))
        Next
        Assert.False(f.IsDisposed)
        Assert.Single(Rows("SELECT * FROM t_登録番号一覧;"))
    End Sub

    <Fact>
    Public Sub EditChangesADealer()
        Dim l As J_List = OpenList({"01-2345-07-1-A", "甲", "False"}, {"01-2345-07-2-A", "乙", "False"})
        ' Item takes (column, row); row 1 is 乙.
        l.gvList.CurrentCell = l.gvList.Item(2, 1)
        Click(l, "修正／削除")
        Dim f As J_syusei = J_syusei.DefInstance
        Assert.Equal("01-2345-07-2-A|乙|三者", f.Controls("_TxtDetail_1").Text & "|" & f.Controls("_TxtDetail_2").Text & "|" & f.Controls("CmbKubun").Text)
        Fill(f, "13-0001-10-5", "修正石油", "函館市", "0138-22-3333", "", "二者")
        Answering(Sub() Click(f, "修　　正"), "Yes", "OK")
        ' 系列名 is recomputed from the new code, with 10 giving 元売10, and the row keeps SEQ 2.
        Assert.Equal({"01-2345-07-1-A|甲|元売07|三者", "13-0001-10-5|修正石油|元売10|二者"}, Rows("SELECT 登録番号, 名称, 系列名, 二者三者の別 FROM t_登録番号一覧 ORDER BY SEQ_登録番号;"))
        Assert.Equal({"1|01-2345-07-1-A|甲", "2|13-0001-10-5|修正石油"}, Grid())
    End Sub

    <Fact>
    Public Sub EditKeepsAnUploadedNumberAndRefusesAnotherDealersNumber()
        Dim l As J_List = OpenList({"01-2345-07-1-A", "甲", "False"}, {"01-2345-07-2-A", "乙", "False"})
        l.gvList.CurrentCell = l.gvList.Item(0, 1)
        Click(l, "修正／削除")
        Dim f As J_syusei = J_syusei.DefInstance
        f.Controls("_TxtDetail_1").Text = "01-2345-07-1"
        ' The Yes answers the confirmation, so the repeat error is the second prompt. 01-2345-07-1
        ' clashes with 甲's -A number.
        Assert.Contains("登録番号のダブりエラー", Answering(Sub() Click(f, "修　　正"), "Yes", "OK")(1))
        f.Controls("_TxtDetail_1").Text = "01-2345-07-2-A"
        f.Controls("_TxtDetail_2").Text = "乙改"
        ' The row's own number, -A and all, does not clash with itself and is kept as typed.
        Answering(Sub() Click(f, "修　　正"), "Yes", "OK")
        Assert.Equal({"01-2345-07-1-A|甲", "01-2345-07-2-A|乙改"}, Rows("SELECT 登録番号, 名称 FROM t_登録番号一覧 ORDER BY SEQ_登録番号;"))
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndRemovesTheDealerFromTheList()
        Dim l As J_List = OpenList({"01-2345-07-1-A", "甲", "False"}, {"01-2345-07-2-A", "乙", "False"})
        l.gvList.CurrentCell = l.gvList.Item(1, 0)
        Click(l, "修正／削除")
        Dim f As J_syusei = J_syusei.DefInstance
        ' This prompt breaks its lines with vbLf, unlike the vbCr of the upload messages. No
        ' leaves the form open and both rows stored.
        Assert.Equal({"事業所情報の削除|表示されている事業所を削除します。" & vbLf & "よろしいですか？"}, Answering(Sub() Click(f, "削　　除"), "No"))
        Assert.False(f.IsDisposed)
        Assert.Equal(2, Rows("SELECT * FROM t_登録番号一覧;").Count)
        Answering(Sub() Click(f, "削　　除"), "Yes", "OK")
        Assert.True(f.IsDisposed)
        Assert.Equal({"01-2345-07-2-A"}, Rows("SELECT 登録番号 FROM t_登録番号一覧;"))
        ' 乙 keeps SEQ 2, because numbers are not closed up after a delete.
        Assert.Equal({"2|01-2345-07-2-A|乙"}, Grid())
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheRowAndTheListComesBack()
        Dim l As J_List = OpenList({"01-2345-07-1-A", "甲", "False"}, {"01-2345-07-2-A", "乙", "False"})
        l.gvList.CurrentCell = l.gvList.Item(2, 1)
        DoubleClick(l.gvList)
        Application.DoEvents()
        Dim f As J_syusei = J_syusei.DefInstance
        Assert.True(f.Visible)
        Assert.Equal("乙", f.Controls("_TxtDetail_2").Text)
        Click(f, "戻　　る")
        Assert.True(J_List.DefInstance.Visible)
        Assert.Equal(2, Grid().Count)
    End Sub

    <Fact>
    Public Sub PrintFillsTheTableAndPreviewsItsRows()
        Dim l As J_List = OpenList({"01-2345-07-1-A", "甲", "False"}, {"01-2345-08-2", "乙", "True"}, {"01-2345-07-3", "丙", "False"})
        DB.Execute("UPDATE t_登録番号一覧 SET 所在地 = '" & New String("所"c, 47) & "' WHERE 名称 = '丙';")
        l.Close()
        l = Shown(J_List.DefInstance)
        Dim preview As String = Nothing
        ' The timer polls every 100 ms while the print click runs. Once the preview is visible, it
        ' stops, keeps the viewer's text and closes the preview.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                Dim v As J_view = Application.OpenForms.OfType(Of J_view)().FirstOrDefault()
                If v IsNot Nothing AndAlso v.Visible Then
                    t.Stop()
                    preview = v.ReportViewer1.Text
                    v.Close()
                End If
            End Sub
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        t.Start()
        Click(l, "印刷")
        ' Only current dealers are printed, numbered 1 and 2 in No beside their SEQ 1 and 3. 丙's
        ' 47-character address is cut to 44.
        Dim lines As New List(Of String) From {"1|1|01-2345-07-1-A|甲|所在地|011-111-1111|元売07|三者|供給先", "2|3|01-2345-07-3|丙|" & New String("所"c, 44) & "|011-111-1111|元売07|三者|供給先"}
        Assert.Equal(lines, Rows("SELECT * FROM p_登録番号一覧;"))
        ' The stub viewer shows the DataField names as a header and one tab-separated line per
        ' row. Parameter lines would come first, so this report is given no parameters.
        lines.Insert(0, "No|SEQ_登録番号|登録番号|名称|所在地|電話番号|系列名|二者三者の別|直近供給先")
        Assert.Equal(lines.ToArray(), preview.Replace(vbTab, "|").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

End Class
