''' <summary>
''' S_hyou's グループの作成 (S_Group1), 明細の作成 (S_Meisai2) and 印刷 (S_view1), on a sheet opened
''' from MainMenu.
''' </summary>
Public Class SummarySheetToolsTests

    ''' <summary>
    ''' A dealer, three purchasers and its summary sheet of 2026/12 with rows of 乙, 甲 and 乙 again;
    ''' the sheet is opened in S_hyou (for another month, a new empty sheet).
    ''' </summary>
    Private Function OpenSheet(Optional ByVal month As Integer = 12) As S_hyou
        NewDatabase()
        ' The program is started from another folder than its own.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        ' Here 日付 holds day numbers, not dated text. 乙 and 丙 have empty unions, 丙 has no rows on
        ' the sheet, and the 明細 count starts at 0.
        Sqlite(Folder & "/KOKU-A-DB4.mdb",
            "INSERT INTO t_登録番号一覧 (登録番号, 名称, 所在地, 系列名, 直近供給先, 二者三者の別) VALUES ('13-0045-07-A', '試験石油', '東京都千代田区1', '元売07', '供給所', '二者');" &
            "INSERT INTO t_購入者一覧 (氏名, 所在地, 電話番号, 所属農林漁協等組合名, フリガナ) VALUES ('甲', '所1', '1', '組合', 'ｺｳ'), ('乙', '所2', '2', '', 'ｵﾂ'), ('丙', '所3', '3', '', 'ﾍｲ');" &
            "INSERT INTO t_総括表一覧 VALUES (2026, 12, '13-0045-07-A', 'ts_202612_13-0045-07-A', 0, 0);" &
            "CREATE TABLE [ts_202612_13-0045-07-A] (日付 INTEGER, SEQ_購入者 INTEGER, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT, 購入数量 INTEGER);" &
            "INSERT INTO [ts_202612_13-0045-07-A] VALUES (5, 2, '乙', '所2', '2', '', 20), (1, 1, '甲', '所1', '1', '組合', 10), (7, 2, '乙', '所2', '2', '', 30);")
        Shown(MainMenu.DefInstance).CmdSHyou.PerformClick()
        Dim f As S_hyou = Shown(S_hyou.DefInstance)
        ' The single dealer is at index 0.
        f.CmbTouroku.SelectedIndex = 0
        f.NudYear.Value = 2026
        f.NudMonth.Value = month
        f.CmdOpen.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' One pass with DoEvents closes the forms these tests leave open.
    ''' </summary>
    Private Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' S_Group1 lists each purchaser with rows on the sheet once, 丙 not among them. It refuses a
    ''' missing name or an empty tick list, then saves the group.
    ''' </summary>
    <Fact>
    Public Sub GroupMakesAGroupOfTheTickedPurchasersOfTheSheet()
        Dim f As S_hyou = OpenSheet()
        Dim listed As String = Nothing
        Dim seen As New List(Of String)
        Working(Sub() f.CmdGroup.PerformClick(),
            Use(Of S_Group1)(Sub(g)
                                 ' The order 2乙,1甲 matches the order of their first rows on the
                                 ' sheet.
                                 listed = String.Join(",", g.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & i.SubItems(1).Text))
                                 ' Nothing is entered yet, and the name check comes first.
                                 seen.AddRange(Answering(Sub() g.btnOK.PerformClick(), "OK"))
                                 g.tboxGroup.Text = "千代田"
                                 ' A name is now given but no purchaser is ticked.
                                 seen.AddRange(Answering(Sub() g.btnOK.PerformClick(), "OK"))
                                 ' Items(0) is 乙, SEQ 2.
                                 g.ListView1.Items(0).Checked = True
                                 seen.AddRange(Answering(Sub() g.btnOK.PerformClick(), "OK"))
                             End Sub))

        Assert.Equal("2乙,1甲", listed)
        Assert.Equal({"新規グループ名の未入力|新規グループ名が入力されていません。" & vbCr & "処理を終了します。",
                      "購入者の未入力|購入者が選択されていません。" & vbCr & "処理を終了します。",
                      "新規登録の完了|新規グループの登録が完了しました。" & vbCr & "総括表に戻ります。"}, seen)
        ' The new group takes number 1 and 旧グループ番号 0.
        Assert.Equal({"1|千代田|0"}, Rows("t_グループ一覧"))
        Assert.Equal({"2|1"}, Rows("t_グループ登録リスト"))
        f.CmbGroup.SelectedItem = "千代田"
        ' With 千代田 chosen, the name column offers only 乙.
        Assert.Equal({"乙   2"}, CType(DirectCast(f.gvList.Columns(3), DataGridViewComboBoxColumn).DataSource, List(Of String)))
        CloseAll()
    End Sub

    <Fact>
    Public Sub MeisaiSavesAPurchasersDatedRowsIntoANewDetailSheetThatTheSheetCounts()
        Dim f As S_hyou = OpenSheet()
        Dim reread As String = Nothing, nobody As New List(Of String)
        Working(Sub() f.CmdMeisai.PerformClick(),
            Use(Of S_Meisai2)(Sub(m)
                                  ' With no purchaser chosen, nothing is saved; the row is deleted again.
                                  m.gvList.Rows.Add(1, New Date(2026, 12, 1), 5)
                                  nobody.Add(Answering(Sub() m.CmdSave.PerformClick(), "Yes").Last())
                                  ' The current cell selects the row that CmdDelete removes after
                                  ' Yes.
                                  m.gvList.CurrentCell = m.gvList.Item(1, 0)
                                  Answering(Sub() m.CmdDelete.PerformClick(), "Yes")
                                  m.CmbKounyu.SelectedItem = "甲   1"
                                  ' The first date is picked in the date column's calendar, as a person does.
                                  m.gvList.CurrentCell = m.gvList.Item(1, 0)
                                  m.gvList.BeginEdit(True)
                                  CType(m.gvList.EditingControl, DateTimePicker).Value = New Date(2026, 12, 5)
                                  m.gvList.EndEdit()
                                  ' Column 2 is the quantity and column 1 the date.
                                  m.gvList.Item(2, 0).Value = 30
                                  m.gvList.Rows.Add(2, New Date(2026, 12, 12), 15)
                                  Answering(Sub() m.CmdSave.PerformClick(), "Yes", "OK")
                                  m.CmbKounyu.SelectedItem = "乙   2"
                                  m.CmbKounyu.SelectedItem = "甲   1"
                                  reread = String.Join(",", m.gvList.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CDate(r.Cells(1).Value).ToString("yyyy-MM-dd") & "|" & r.Cells(2).Value)) & "," & m.LblKei.Text
                                  ' The blank group (all purchasers) drops the chosen one, as any group does.
                                  m.CmbGroup.SelectedIndex = 0
                                  nobody.Add(Answering(Sub() m.CmdSave.PerformClick(), "Yes").Last())
                                  Answering(Sub() m.cmdReturn.PerformClick(), "Yes")
                              End Sub))

        ' The first detail sheet is named after the summary table with the suffix _001. Dates are
        ' stored as yyyy/MM/dd text.
        Assert.Equal({"2026/12/05|1|甲|所1|1|30", "2026/12/12|1|甲|所1|1|15"}, Rows("ts_202612_13-0045-07-A_001"))
        ' Switching away and back reloads both rows. The total is 30 + 15 = 45.
        Assert.Equal("2026-12-05|30,2026-12-12|15,45", reread)
        Assert.Equal({"未入力データの確認|購入者が選択されていません。", "未入力データの確認|購入者が選択されていません。"}, nobody)
        ' The 明細 count in t_総括表一覧 goes from 0 to 1.
        Assert.Equal({"1"}, Rows("SELECT 明細 FROM t_総括表一覧"))
        CloseAll()
    End Sub

    <Fact>
    Public Sub MeisaiSavesACorrectedLoadedRow()
        Dim f As S_hyou = OpenSheet()
        Dim refused, reread As String
        Working(Sub() f.CmdMeisai.PerformClick(),
            Use(Of S_Meisai2)(Sub(m)
                                  m.CmbKounyu.SelectedItem = "甲   1"
                                  m.gvList.Rows.Add(1, New Date(2026, 12, 5), 45)
                                  Answering(Sub() m.CmdSave.PerformClick(), "Yes", "OK")
                                  m.CmbKounyu.SelectedItem = "乙   2"
                                  m.CmbKounyu.SelectedItem = "甲   1"
                                  Typing(m.gvList, 2, "4.5")
                                  refused = m.gvList.Item(2, 0).Value
                                  Typing(m.gvList, 2, "40")
                                  Answering(Sub() m.CmdSave.PerformClick(), "Yes", "OK")
                                  m.CmbKounyu.SelectedItem = "乙   2"
                                  m.CmbKounyu.SelectedItem = "甲   1"
                                  reread = m.gvList.Item(2, 0).Value & "," & m.LblKei.Text
                                  Answering(Sub() m.cmdReturn.PerformClick(), "Yes")
                              End Sub))

        Assert.Equal("45", refused)
        ' The corrected row replaces the saved one instead of being added.
        Assert.Equal({"2026/12/05|1|甲|所1|1|40"}, Rows("ts_202612_13-0045-07-A_001"))
        ' Quantity and total both read 40 after the reload.
        Assert.Equal("40,40", reread)
        CloseAll()
    End Sub

    <Fact>
    Public Sub PrintPreviewsTheOpenSheetOneCopyForEachTickedBoxAndRefusesAnEmptySheet()
        ' Month 11 opens a new sheet with no rows.
        Dim f As S_hyou = OpenSheet(11)
        ' The only message is the no-data error, dismissed with OK.
        Dim seen As List(Of String) = Answering(Sub() Working(Sub() f.CmdPrint.PerformClick()), "OK")
        Assert.Equal({"印刷エラー|データがありません。"}, seen)
        CloseAll()

        f = OpenSheet()
        Dim preview As String = Nothing, two As String = Nothing
        Working(Sub() f.CmdPrint.PerformClick(),
            Use(Of S_view1)(Sub(v)
                                preview = v.ReportViewer1.Text
                                v.cbKenseki.Checked = False
                                v.cbMotouri.Checked = False
                                two = v.ReportViewer1.Text
                                TicksBuildAlike(v)
                                v.Close()
                            End Sub))

        Assert.Equal({"13|0045|07|令和８年１２月|令和|元売07|供給所|東京都千代田区1|試験石油"}, Rows("p_総括表ヘッダ"))
        Assert.Contains("Month: （ 令和８年１２月分 ）", preview)
        Assert.Contains("HanbaiName: 試験石油　　印", preview)
        ' A preview row holds copy label, SEQ, day, name, address, phone, empty union and
        ' quantity.
        Assert.Contains(String.Join(vbTab, {"（全石協控）", "2", "5", "乙", "所2", "2", "", "20"}), preview)
        Assert.Equal("（全石協控）11（県石協控）11（元売会社控）11（販売業者控）11", Copies(preview))
        Assert.Equal("（全石協控）11（販売業者控）11", Copies(two))
        CloseAll()
    End Sub

End Class
