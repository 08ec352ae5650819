''' <summary>
''' 購入者情報 (K_List, K_shinki, K_syusei, k_group1, K_group0, K_view) and 総括表の作成 (S_hyou,
''' S_hyou2), driven from MainMenu.
''' </summary>
Public Class PurchaserTests

    ''' <summary>
    ''' Bracketed name of the summary table that OpenSheet creates for dealer 40-1234-02-A in
    ''' 2024/02. The brackets are needed because the name holds hyphens. Tests query the table
    ''' directly after each save.
    ''' </summary>
    Private Const Sheet As String = "[ts_202402_40-1234-02-A]"

    Private Sub Seed()
        NewDatabase()
        Sqlite(Folder & "/KOKU-A-DB4.mdb", "INSERT INTO t_登録番号一覧 (登録番号, 名称) VALUES ('40-1234-02-A', '福岡石油店'), ('40-9999-02-A', '旧店');" &
               "UPDATE t_登録番号一覧 SET 新旧フラグ = 1 WHERE 名称 = '旧店';" &
               "INSERT INTO t_購入者一覧 (氏名, 所在地, 電話番号, 所属農林漁協等組合名, フリガナ) VALUES ('山田太郎', '糸島市', '092-333-4444', '糸島漁協', 'ﾔﾏﾀﾞ')," &
               "('佐藤花子', '宗像市', '0940-11-2222', '宗像漁協', 'ｻﾄｳ'), ('消去', '-', '-', '-', '★削除データのため一時復活');" &
               "INSERT INTO t_グループ一覧 (グループ名, 旧グループ番号) VALUES ('糸島', 0), ('宗像', 0); INSERT INTO t_グループ登録リスト VALUES (1, 1), (2, 2);")
        MainMenu.DefInstance.Show()
    End Sub

    ''' <summary>
    ''' Closing a form can bring another one back on screen, so three passes are made with DoEvents
    ''' between them. OpenForms is copied with ToList first because closing a form changes the
    ''' collection while it is being enumerated.
    ''' </summary>
    Private Sub CloseAll()
        For n As Integer = 1 To 3
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
            Application.DoEvents()
        Next
    End Sub

    Private Sub Fill(ByVal f As K_shinki, ByVal ParamArray texts() As String)
        For i As Short = 1 To 7
            f.TxtDetail(i).Text = texts(i - 1)
        Next
    End Sub

    ''' <summary>
    ''' Gives one string per committed row, with cell values joined by "|". The bottom new-row
    ''' placeholder is skipped, so it never counts. Nothing values join as empty text, giving rows
    ''' like "4|田中||古賀市|092-1|".
    ''' </summary>
    Private Function Grid(ByVal g As DataGridView) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToList()
    End Function

    Private Function OpenSheet() As S_hyou
        MainMenu.DefInstance.CmdSHyou.PerformClick()
        Dim f As S_hyou = Shown(S_hyou.DefInstance)
        ' Only the unflagged dealer is offered. Each item reads the name, three spaces, then the
        ' registration number.
        Assert.Equal({"福岡石油店   40-1234-02-A"}, f.CmbTouroku.Items.Cast(Of String)())
        f.CmbTouroku.SelectedIndex = 0
        f.NudYear.Value = 2024
        f.NudMonth.Value = 2
        f.CmdOpen.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' K_List hides the menu and lists the live purchasers with SEQ first. K_shinki refuses a bad
    ''' phone length, then saves the corrected purchaser together with the group ticked in k_group1.
    ''' </summary>
    <Fact>
    Public Sub KListListsPurchasersAndNewAddsOneWithItsGroups()
        Seed()
        MainMenu.DefInstance.CmdKList.PerformClick()
        Dim list As K_List = Shown(K_List.DefInstance)
        Assert.False(MainMenu.DefInstance.Visible)
        Assert.Equal({"1|山田太郎|ﾔﾏﾀﾞ|糸島市|092-333-4444|糸島漁協", "2|佐藤花子|ｻﾄｳ|宗像市|0940-11-2222|宗像漁協"}, Grid(list.gvList))

        list.CmdNew.PerformClick()
        Dim f As K_shinki = Shown(K_shinki.DefInstance)
        Fill(f, "鈴木一郎", "福津市", "0940", "福間漁協", "123", "5678", "ｽｽﾞｷ")
        Assert.Equal({"電話番号入力エラー|電話番号の桁数があっておりません。" & vbLf & "正しく入力してください。"}, Answering(Sub() Click(f, "新規登録")))
        Assert.Empty(Rows("SELECT * FROM t_購入者一覧 WHERE 氏名 = '鈴木一郎'"))

        ' With "12" the parts make 4 + 2 + 4 = 10 digits, which the save accepts.
        f.TxtDetail(5).Text = "12"
        Working(Sub() Click(f, "グループ登録／解除"),
                Use(Of k_group1)(Sub(g)
                                     g.ListView1.Items(1).Checked = True
                                     Click(g, "戻　　る")
                                 End Sub))
        Answering(Sub() Click(f, "新規登録"), "OK")
        ' The three phone parts are stored joined by hyphens.
        Assert.Equal({"4|鈴木一郎|福津市|0940-12-5678|福間漁協|ｽｽﾞｷ"}, Rows("SELECT * FROM t_購入者一覧 WHERE 氏名 = '鈴木一郎'"))
        Assert.Equal({"4|2"}, Rows("SELECT * FROM t_グループ登録リスト WHERE SEQ_購入者 = 4"))

        ' DefInstance is read again so that whichever K_List is current after K_shinki closes is
        ' the one checked.
        list = K_List.DefInstance
        Assert.True(list.Visible)
        ' Three rows: the two seeded purchasers plus 鈴木一郎, with 消去 still hidden.
        Assert.Equal(3, Grid(list.gvList).Count)
        list.cmdReturn.PerformClick()
        Assert.True(MainMenu.DefInstance.Visible)
        CloseAll()
    End Sub

    ''' <summary>
    ''' K_syusei loads the current row's purchaser, and its group choice replaces the old groups
    ''' rather than adding to them.
    ''' </summary>
    <Fact>
    Public Sub SyuseiChangesAPurchaserAndReplacesItsGroups()
        Seed()
        MainMenu.DefInstance.CmdKList.PerformClick()
        Dim list As K_List = Shown(K_List.DefInstance)
        ' Column 1 of row 0 is 山田太郎's name cell; CmdDetail opens whichever row holds the current
        ' cell.
        list.gvList.CurrentCell = list.gvList.Item(1, 0)
        list.CmdDetail.PerformClick()
        Dim f As K_syusei = Shown(K_syusei.DefInstance)
        ' The stored phone is split at its hyphens: "092-333-4444" goes to TxtDetail(3), (5) and
        ' (6) as 092, 333 and 4444.
        Assert.Equal({"1", "山田太郎", "糸島市", "092", "糸島漁協", "333", "4444", "ﾔﾏﾀﾞ"}, Enumerable.Range(0, 8).Select(Function(i) f.TxtDetail(i).Text))
        ' ListView1 shows only the purchaser's current groups, here group 1.
        Assert.Equal("1", f.ListView1.Items.Cast(Of ListViewItem)().Single().Text)

        f.TxtDetail(1).Text = "山田次郎"
        Working(Sub() Click(f, "グループ登録／解除"),
                Use(Of k_group1)(Sub(g)
                                     g.ListView1.Items(0).Checked = False
                                     g.ListView1.Items(1).Checked = True
                                     Click(g, "戻　　る")
                                 End Sub))
        ' Yes confirms the update and OK closes the completion message.
        Answering(Sub() f.CmdUpdate.PerformClick(), "Yes", "OK")
        Assert.Equal({"1|山田次郎|糸島市|092-333-4444|糸島漁協|ﾔﾏﾀﾞ"}, Rows("SELECT * FROM t_購入者一覧 WHERE SEQ_購入者 = 1"))
        ' Purchaser 1's link to group 1 is gone and only the link to group 2 remains. Purchaser 2
        ' keeps its seeded link.
        Assert.Equal({"1|2", "2|2"}, Rows("SELECT * FROM t_グループ登録リスト ORDER BY SEQ_購入者"))
        Assert.True(K_List.DefInstance.Visible)
        CloseAll()
    End Sub

    <Fact>
    Public Sub KListDoubleClickOpensTheRowAndTheListComesBack()
        Seed()
        MainMenu.DefInstance.CmdKList.PerformClick()
        Dim list As K_List = Shown(K_List.DefInstance)
        ' Item(1, 1) is the name cell of the second row, 佐藤花子.
        list.gvList.CurrentCell = list.gvList.Item(1, 1)
        DoubleClick(list.gvList)
        ' Pending messages are processed before K_syusei is read directly, without Shown.
        Application.DoEvents()
        Dim f As K_syusei = K_syusei.DefInstance
        Assert.True(f.Visible)
        Assert.Equal("佐藤花子", f.TxtDetail(1).Text)
        Click(f, "戻　　る")
        Assert.True(K_List.DefInstance.Visible)
        CloseAll()
    End Sub

    <Fact>
    Public Sub PrintPreviewsTheList()
        Seed()
        ' A purchaser with no フリガナ, as another program may leave it; the program is started from another folder.
        Sqlite(Folder & "/KOKU-A-DB4.mdb", "INSERT INTO t_購入者一覧 (氏名, 所在地, 電話番号) VALUES ('田中', '古賀市', '092-1');")
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        MainMenu.DefInstance.CmdKList.PerformClick()
        Dim list As K_List = Shown(K_List.DefInstance)
        ' Index 2 is the third visible row. The NULL フリガナ and 所属農林漁協等組合名 come out as empty cells.
        Assert.Equal("4|田中||古賀市|092-1|", Grid(list.gvList)(2))
        Dim text As String = Nothing
        ' CmdPrint fills p_購入者一覧 and opens K_view. The viewer text is captured before the viewer
        ' is closed.
        Working(Sub() list.CmdPrint.PerformClick(),
                Use(Of K_view)(Sub(v)
                                   text = v.ReportViewer1.Text
                                   v.Close()
                               End Sub))
        ' Print SEQ and SEQ_購入者 both read 1, 2, 4. The gap left by the hidden SEQ 3 shows in both
        ' columns.
        Assert.Equal({"1|1|山田太郎|ﾔﾏﾀﾞ|糸島市|092-333-4444|糸島漁協", "2|2|佐藤花子|ｻﾄｳ|宗像市|0940-11-2222|宗像漁協", "4|4|田中||古賀市|092-1|"}, Rows("SELECT * FROM p_購入者一覧"))
        ' The viewer text starts with a tab-separated header of the p_購入者一覧 columns, then one line
        ' per row; only the first row is checked.
        Assert.Contains(String.Join(vbTab, {"Print SEQ", "SEQ_購入者", "氏名", "フリガナ", "所在地", "電話番号", "所属農林漁協等組合名"}) & Environment.NewLine &
                        String.Join(vbTab, {"1", "1", "山田太郎", "ﾔﾏﾀﾞ", "糸島市", "092-333-4444", "糸島漁協"}) & Environment.NewLine, text)
        CloseAll()
    End Sub

    ''' <summary>
    ''' K_group0, reached through グループ編集, adds, renames and deletes groups. k_group1 then shows the
    ''' changes and keeps existing ticks.
    ''' </summary>
    <Fact>
    Public Sub Group0AddsRenamesAndDeletesGroupsAndGroup1TakesThemBack()
        Seed()
        MainMenu.DefInstance.CmdKList.PerformClick()
        Shown(K_List.DefInstance).CmdNew.PerformClick()
        Dim f As K_shinki = Shown(K_shinki.DefInstance)
        Dim taken As List(Of String) = Nothing
        Dim seen As New List(Of String)
        Working(Sub() Click(f, "グループ登録／解除"),
            Use(Of k_group1)(Sub(g)
                                 g.ListView1.Items(1).Checked = True
                                 Click(g, "グループ編集")
                             End Sub),
            Use(Of K_group0)(Sub(k)
                                 k.tbox_touroku.Text = "福津"
                                 seen.AddRange(Answering(Sub() k.btn_touroku.PerformClick(), "OK"))
                                 ' Items(1) is group 2 (宗像).
                                 k.ListView1.Items(1).Checked = True
                                 k.tbox_rename.Text = "宗像東"
                                 seen.AddRange(Answering(Sub() k.btn_rename.PerformClick(), "OK"))
                                 k.ListView1.Items(0).Checked = True
                                 seen.AddRange(Answering(Sub() k.btn_delete.PerformClick(), "Yes", "OK"))
                                 k.btn_back.PerformClick()
                             End Sub),
            Use(Of k_group1)(Sub(g)
                                 ' Each item is written as number, name and tick flag.
                                 taken = g.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & i.SubItems(1).Text & i.Checked).ToList()
                                 Click(g, "戻　　る")
                             End Sub))
        ' One message each for the add and the rename, and two for the delete: confirmation and
        ' completion.
        Assert.Equal(4, seen.Count)
        Assert.Equal({"2宗像東True", "3福津False"}, taken)
        ' K_shinki's own list shows only the ticked group, under its new name.
        Assert.Equal("宗像東", f.ListView1.Items.Cast(Of ListViewItem)().Single().SubItems(1).Text)
        ' The third column is 旧グループ番号, 0 for both the seeded and the new group.
        Assert.Equal({"2|宗像東|0", "3|福津|0"}, Rows("SELECT * FROM t_グループ一覧"))
        Assert.Equal({"2|2"}, Rows("SELECT * FROM t_グループ登録リスト"))
        CloseAll()
    End Sub

    <Fact>
    Public Sub Group0KeepsEachNumberWithItsNameAfterASortAndDeletesTheLastGroups()
        Seed()
        MainMenu.DefInstance.CmdKList.PerformClick()
        Shown(K_List.DefInstance).CmdNew.PerformClick()
        Dim f As K_shinki = Shown(K_shinki.DefInstance)
        Dim listed As String = Nothing, taken As String = Nothing, left As Integer = -1
        Dim seen As New List(Of String)
        ' A click on a list's name column header sorts it by name; each number must stay with its name.
        Dim byName As Action(Of ListView) = Sub(l) GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {New ColumnClickEventArgs(1)})
        ' Each item becomes number, name and "*" if ticked. The result is sorted so the comparison
        ' does not depend on the list's display order.
        Dim pairs As Func(Of ListView, String()) = Function(l) l.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & i.SubItems(1).Text & If(i.Checked, "*", "")).OrderBy(Function(p) p).ToArray()
        byName(f.ListView1)
        Working(Sub() Click(f, "グループ登録／解除"),
            Use(Of k_group1)(Sub(g)
                                 ' Both groups are ticked before the sort, so the ticks must move
                                 ' with their items.
                                 g.ListView1.Items(0).Checked = True
                                 g.ListView1.Items(1).Checked = True
                                 byName(g.ListView1)
                                 Click(g, "グループ編集")
                             End Sub),
            Use(Of K_group0)(Sub(k)
                                 byName(k.ListView1)
                                 k.tbox_touroku.Text = "あ組"
                                 seen.AddRange(Answering(Sub() k.btn_touroku.PerformClick(), "OK"))
                                 ' After あ組 is added, the first item in the name-sorted list is
                                 ' number 3. Every number still matches its name.
                                 listed = k.ListView1.Items(0).Text & "," & String.Join(",", pairs(k.ListView1))
                                 k.btn_back.PerformClick()
                             End Sub),
            Use(Of k_group1)(Sub(g)
                                 taken = String.Join(",", pairs(g.ListView1))
                                 Click(g, "戻　　る")
                             End Sub))
        Assert.Equal("3,1糸島,2宗像,3あ組", listed)
        ' The ticks on 1 and 2 survived both sorts and the edit. The new あ組 comes back unticked.
        Assert.Equal("1糸島*,2宗像*,3あ組", taken)
        Assert.Equal({"1糸島", "2宗像"}, pairs(f.ListView1))

        ' Every group checked and deleted: the list is left empty.
        Working(Sub() Click(f, "グループ登録／解除"),
            Use(Of k_group1)(Sub(g) Click(g, "グループ編集")),
            Use(Of K_group0)(Sub(k)
                                 For Each i As ListViewItem In k.ListView1.Items
                                     i.Checked = True
                                 Next
                                 seen.AddRange(Answering(Sub() k.btn_delete.PerformClick(), "Yes", "OK"))
                                 left = k.ListView1.Items.Count
                                 k.btn_back.PerformClick()
                             End Sub),
            Use(Of k_group1)(Sub(g) Click(g, "戻　　る")))
        ' One message for あ組's add and two for the delete.
        Assert.Equal(3, seen.Count)
        Assert.Equal(0, left)
        Assert.Empty(Rows("SELECT * FROM t_グループ一覧"))
        CloseAll()
    End Sub

    ''' <summary>
    ''' S_hyou registers the opened month, saves grid rows with the purchaser's details copied in,
    ''' and shows them again on reopening.
    ''' </summary>
    <Fact>
    Public Sub SHyouCreatesASheetSavesItsRowsAndShowsThemWhenReopened()
        Seed()
        Dim f As S_hyou = OpenSheet()
        ' The fields are year, month, dealer, table name, a 明細 count of 0 and a False flag.
        Assert.Equal({"2024|2|40-1234-02-A|ts_202402_40-1234-02-A|0|False"}, Rows("SELECT * FROM t_総括表一覧"))
        ' The year label keeps the last two digits: 2024 gives "24".
        Assert.Equal({"24", "2"}, {f.LblYear.Text, f.LblMonth.Text})

        ' A person picks 佐藤花子 by name in the new row; her number follows.
        Dim g As DataGridView = f.gvList
        ' Column 3 is the name column. Picking a name through the editing ComboBox, as a person
        ' does, fills the number column with "2".
        g.CurrentCell = g.Item(3, 0)
        g.BeginEdit(True)
        CType(g.EditingControl, ComboBox).SelectedItem = "佐藤花子   2"
        g.EndEdit()
        ' Column 1 is the day (3) and column 4 the quantity (120).
        g.Item(1, 0).Value = 3
        g.Item(4, 0).Value = 120
        ' A row added in code has to set both the number and the name itself.
        g.Rows.Add(Nothing, 5, "1", "山田太郎   1", 80)
        Answering(Sub() f.CmdSave.PerformClick(), "Yes", "OK")
        ' Each saved row holds day, SEQ, name, address, phone, union and quantity, with the middle
        ' four taken from t_購入者一覧.
        Assert.Equal({"3|2|佐藤花子|宗像市|0940-11-2222|宗像漁協|120", "5|1|山田太郎|糸島市|092-333-4444|糸島漁協|80"}, Rows("SELECT * FROM " & Sheet))

        Answering(Sub() f.cmdReturn.PerformClick(), "Yes")
        Assert.True(MainMenu.DefInstance.Visible)
        f = OpenSheet()
        Assert.Equal({"1|3|2|佐藤花子   2|120", "2|5|1|山田太郎   1|80"}, Grid(f.gvList))
        Assert.Single(Rows("SELECT * FROM t_総括表一覧"))
        CloseAll()
    End Sub

    <Fact>
    Public Sub SHyouNarrowsPurchasersToAGroupAndRefusesAnUnfinishedRow()
        Seed()
        Dim f As S_hyou = OpenSheet()
        ' Choosing 糸島 narrows both combo columns to that group's members: number 1 and 山田太郎.
        f.CmbGroup.SelectedItem = "糸島"
        Assert.Equal({"1"}, CType(DirectCast(f.gvList.Columns(2), DataGridViewComboBoxColumn).DataSource, List(Of String)))
        Assert.Equal({"山田太郎   1"}, CType(DirectCast(f.gvList.Columns(3), DataGridViewComboBoxColumn).DataSource, List(Of String)))

        ' The quantity is left empty.
        f.gvList.Rows.Add(Nothing, 3, "1", "山田太郎   1", Nothing)
        Assert.Equal({"入力データの保存の確認|データを保存しますか", "未入力データの確認|未入力の個所があります。" & vbLf & "入力をしてください。"},
                     Answering(Sub() f.CmdSave.PerformClick(), "Yes"))
        Assert.Empty(Rows("SELECT * FROM " & Sheet))
        CloseAll()
    End Sub

    <Fact>
    Public Sub IkkatsuSavesOnePurchasersRowsAndTheirTotal()
        Seed()
        ' 佐藤花子 has no phone number, as a migration from an older version may leave a purchaser.
        Sqlite(Folder & "/KOKU-A-DB4.mdb", "UPDATE t_購入者一覧 SET 電話番号 = NULL WHERE SEQ_購入者 = 2;")
        Dim f As S_hyou = OpenSheet()
        f.CmdIkkatsu.PerformClick()
        Dim h As S_hyou2 = Shown(S_hyou2.DefInstance)
        Assert.False(f.Visible)
        Assert.Equal({"24", "2"}, {h.LblYear.Text, h.LblMonth.Text})

        ' No purchaser chosen yet: nothing is saved.
        h.gvList.Rows.Add(1, 3, 100)
        ' Last() skips the save confirmation and takes the message that follows it.
        Assert.Equal("未入力データの確認|購入者が選択されていません。", Answering(Sub() h.CmdSave.PerformClick(), "Yes").Last())
        Assert.Empty(Rows("SELECT * FROM " & Sheet))

        h.CmbKounyu.SelectedItem = "山田太郎   1"
        h.gvList.Rows.Add(1, 3, 100)
        h.gvList.Rows.Add(2, 10, 200)
        Answering(Sub() h.CmdSave.PerformClick(), "Yes", "OK")
        Assert.Equal({"3|1|山田太郎|糸島市|092-333-4444|糸島漁協|100", "10|1|山田太郎|糸島市|092-333-4444|糸島漁協|200"}, Rows("SELECT * FROM " & Sheet))
        ' Txtdetail(0) shows her SEQ, (2) her address and (3) her phone, empty for the NULL value.
        h.CmbKounyu.SelectedItem = "佐藤花子   2"
        Assert.Equal({"2", "宗像市", ""}, {h.Txtdetail(0).Text, h.Txtdetail(2).Text, h.Txtdetail(3).Text})
        h.CmbKounyu.SelectedItem = "山田太郎   1"
        ' Switching back reloads his saved rows, and the total label shows 100 + 200 = 300
        ' followed by a space.
        Assert.Equal("300 ", h.LblKei.Text)
        ' Another group drops the chosen purchaser: her rows are not saved without one.
        h.CmbGroup.SelectedItem = "宗像"
        Assert.Equal("未入力データの確認|購入者が選択されていません。", Answering(Sub() h.CmdSave.PerformClick(), "Yes").Last())

        Answering(Sub() h.cmdReturn.PerformClick(), "Yes")
        Assert.True(f.Visible)
        Assert.Equal({"1|3|1|山田太郎   1|100", "2|10|1|山田太郎   1|200"}, Grid(f.gvList))
        CloseAll()
    End Sub

    <Fact>
    Public Sub IkkatsuSavesACorrectedLoadedRowAndRefusesAWrongDayOrQuantity()
        Seed()
        OpenSheet().CmdIkkatsu.PerformClick()
        Dim h As S_hyou2 = Shown(S_hyou2.DefInstance)
        h.CmbKounyu.SelectedItem = "山田太郎   1"
        h.gvList.Rows.Add(1, 3, 150)
        Answering(Sub() h.CmdSave.PerformClick(), "Yes", "OK")
        ' Switching away and back reloads the saved row, so the typing below edits a loaded row.
        h.CmbKounyu.SelectedItem = "佐藤花子   2"
        h.CmbKounyu.SelectedItem = "山田太郎   1"
        Dim typed As List(Of String) = Answering(Sub()
                                                     ' Day 30 is refused in this 2024/02 sheet, which has
                                                     ' only 29 days, and the cell keeps 3.
                                                     Typing(h.gvList, 1, "30")
                                                     Typing(h.gvList, 2, "1.5")
                                                     ' Both refusals leave the day at 3 and the quantity
                                                     ' at 150.
                                                     Assert.Equal("1|3|150", Grid(h.gvList)(0))
                                                     Typing(h.gvList, 2, "160")
                                                 End Sub)
        ' Mono parses the typed text before CellValidating, so 1.5 is refused by the DataError handler, without a message.
        Assert.Equal({"入力エラー|日付が間違っています。ご確認ください。"}, typed)
        Answering(Sub() h.CmdSave.PerformClick(), "Yes", "OK")
        ' The corrected row replaces the loaded one instead of adding a second row.
        Assert.Equal({"3|160"}, Rows("SELECT 日付, 購入数量 FROM " & Sheet))
        h.CmbKounyu.SelectedItem = "佐藤花子   2"
        h.CmbKounyu.SelectedItem = "山田太郎   1"
        Assert.Equal({"1|3|160"}, Grid(h.gvList))
        CloseAll()
    End Sub

    <Fact>
    Public Sub NewPurchaserFromSHyouAndSHyou2JoinsTheirLists()
        Seed()
        Dim f As S_hyou = OpenSheet()
        ' K_shinki can be opened from S_hyou too. An empty union is accepted, and 0940, 12 and
        ' 5678 make 10 digits.
        f.CmdSinki.PerformClick()
        Dim k As K_shinki = Shown(K_shinki.DefInstance)
        Fill(k, "鈴木一郎", "福津市", "0940", "", "12", "5678", "ｽｽﾞｷ")
        Answering(Sub() Click(k, "新規登録"), "OK")
        ' K_shinki is disposed after the save, and S_hyou's combo columns now offer number 4 and
        ' "鈴木一郎   4".
        Assert.True(k.IsDisposed)
        Assert.Contains("4", CType(DirectCast(f.gvList.Columns(2), DataGridViewComboBoxColumn).DataSource, List(Of String)))
        Assert.Contains("鈴木一郎   4", CType(DirectCast(f.gvList.Columns(3), DataGridViewComboBoxColumn).DataSource, List(Of String)))

        f.CmdIkkatsu.PerformClick()
        Dim h As S_hyou2 = Shown(S_hyou2.DefInstance)
        h.CmbSinki.PerformClick()
        k = Shown(K_shinki.DefInstance)
        ' 092, 123 and 4567 make 10 digits; the new purchaser takes SEQ 5 and appears in
        ' CmbKounyu.
        Fill(k, "高橋三郎", "古賀市", "092", "", "123", "4567", "ﾀｶﾊｼ")
        Answering(Sub() Click(k, "新規登録"), "OK")
        Assert.Contains("高橋三郎   5", h.CmbKounyu.Items.Cast(Of String)())

        ' Back from 新規入力 with nothing entered, the group and the purchaser chosen are kept.
        h.CmbGroup.SelectedItem = "宗像"
        h.CmbKounyu.SelectedItem = "佐藤花子   2"
        ' The click asks a question before K_shinki opens, answered No here.
        Answering(Sub() h.CmbSinki.PerformClick(), "No")
        ' Leaving K_shinki asks for confirmation, answered Yes.
        Answering(Sub() Click(Shown(K_shinki.DefInstance), "戻　　る"), "Yes")
        Assert.Equal({"宗像", "佐藤花子   2", "宗像市"}, {h.CmbGroup.Text, h.CmbKounyu.Text, h.Txtdetail(2).Text})
        CloseAll()
    End Sub

End Class
