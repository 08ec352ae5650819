Imports System.Reflection

Public Class SummaryPrintTests

    ''' <summary>
    ''' A dealer with its summary sheet of 2026/12 (three rows, 明細 3) and detail sheets 001 (no
    ''' rows), 003 (two rows) and 004 (past 明細); 002 is missing.
    ''' </summary>
    Private Sub MakeSheets()
        NewDatabase()
        ' The program is started from another folder than its own.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        ' Column list shared by the detail tables: the summary columns without 所属農林漁協等組合名.
        Dim detail As String = " (日付 TEXT, SEQ_購入者 INTEGER, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 購入数量 INTEGER);"
        Sqlite(Folder & "/KOKU-A-DB4.mdb",
            "INSERT INTO t_登録番号一覧 (登録番号, 名称, 所在地, 系列名, 直近供給先, 二者三者の別) VALUES ('13-0045-07-A', '試験石油', '東京都千代田区1', '元売07', '供給所', '二者');" &
            "INSERT INTO t_総括表一覧 VALUES ('2026', '12', '13-0045-07-A', 'ts_202612_13-0045-07-A', 3, 0);" &
            "CREATE TABLE [ts_202612_13-0045-07-A] (日付 TEXT, SEQ_購入者 INTEGER, 氏名 TEXT, 所在地 TEXT, 電話番号 TEXT, 所属農林漁協等組合名 TEXT, 購入数量 INTEGER);" &
            "INSERT INTO [ts_202612_13-0045-07-A] VALUES ('2026/12/05', 2, '乙', '所2', '2', NULL, 20), ('2026/12/01', 1, '甲', '所1', '1', '組合', 10), ('2026/12/05', 1, '甲', '所1', '1', '組合', 30);" &
            "CREATE TABLE [ts_202612_13-0045-07-A_001]" & detail &
            "CREATE TABLE [ts_202612_13-0045-07-A_003]" & detail &
            "INSERT INTO [ts_202612_13-0045-07-A_003] VALUES ('2026/12/09', 2, '乙', '所2', '2', 7), ('2026/12/08', 1, '甲', '所1', '1', 5);" &
            "CREATE TABLE [ts_202612_13-0045-07-A_004]" & detail &
            "INSERT INTO [ts_202612_13-0045-07-A_004] VALUES ('2026/12/10', 1, '甲', '所1', '1', 9);")
    End Sub

    <Fact>
    Public Sub PrintListsTheSheetsAndPreviewsACopyForEachTickedBox()
        MakeSheets()
        Dim listed As String = Nothing, preview As String = Nothing, check As String = Nothing
        Dim menu As MainMenu = Shown(MainMenu.DefInstance)
        Working(Sub() menu.CmdSPrint.PerformClick(),
            Use(Of S_print)(Sub(f)
                                ' The first three subitems are the full-width year and month, the
                                ' registration number and the dealer name.
                                listed = String.Join("|", f.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(3).Select(Function(s) s.Text))
                                f.ListView1.Items(0).Selected = True
                                f.CmdPrint.PerformClick()
                            End Sub),
            Use(Of S_view2)(Sub(f)
                                preview = f.ReportViewer1.Text
                                f.cbTest.Checked = True
                                check = f.ReportViewer1.Text
                                TicksBuildAlike(f)
                                f.Close()
                            End Sub),
            Use(Of S_print)(Sub(f) f.CmdReturn.PerformClick()))
        Assert.True(menu.Visible)
        Working(Sub() menu.CmdSPrint.PerformClick(),
            Use(Of S_print)(Sub(f)
                                ' On the second visit the list still has one sheet and eight
                                ' subitems per item.
                                listed &= "," & f.ListView1.Items.Count & "," & f.ListView1.Items(0).SubItems.Count
                                f.CmdReturn.PerformClick()
                            End Sub))
        menu.Close()

        Assert.Equal("２０２６年１２月|13-0045-07-A|試験石油,1,8", listed)
        ' p_総括表 always ends up with 11 lines here: the three rows by date, with 甲 ahead of 乙 on
        ' 12/05, then eight blank lines.
        Dim printed As List(Of String) = Rows("SELECT * FROM p_総括表 ORDER BY [Print SEQ]")
        Assert.Equal(11, printed.Count)
        Assert.Equal({"1|2026/12/01|甲|所1|1|組合|10", "2|2026/12/05|甲|所1|1|組合|30", "3|2026/12/05|乙|所2|2||20", "4||||||"}, printed.Take(4))
        Assert.Equal("11||||||", printed(10))
        ' The registration number is split at its hyphens without the trailing A, and 2026 appears
        ' as 令和８年 in full-width digits.
        Assert.Equal({"13|0045|07|令和８年１２月|令和|元売07|供給所|東京都千代田区1|試験石油"}, Rows("p_総括表ヘッダ"))
        Assert.Contains("Month: （ 令和８年１２月分 ）", preview)
        Assert.Equal("（全石協控）11（県石協控）11（元売会社控）11（販売業者控）11", Copies(preview))
        Assert.Equal("（確認用）11", Copies(check))
    End Sub

    <Fact>
    Public Sub DetailShowsTheChosenDetailSheetWithTheSummaryHeader()
        MakeSheets()
        Dim listed As String = Nothing, preview As String = Nothing
        Dim menu As MainMenu = Shown(MainMenu.DefInstance)
        Working(Sub() menu.CmdSPrint.PerformClick(),
            Use(Of S_print)(Sub(f)
                                f.ListView1.Items(0).Selected = True
                                ' OnDoubleClick is protected, so it is invoked by reflection to
                                ' raise DoubleClick as a real double-click would.
                                GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView1, {EventArgs.Empty})
                            End Sub),
            Use(Of S_view2)(Sub(f) f.btnMaisai.PerformClick()),
            Use(Of S_print2)(Sub(f)
                                 ' Subitem 3 names each detail sheet in full-width digits.
                                 listed = String.Join(",", f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(3).Text))
                                 ' Items(1) is 明細００３, which has two rows.
                                 f.ListView1.Items(1).Selected = True
                                 f.CmdPrint.PerformClick()
                             End Sub),
            Use(Of S_view3)(Sub(f)
                                preview = f.ReportViewer1.Text
                                TicksBuildAlike(f)
                                f.Close()
                            End Sub),
            Use(Of S_print2)(Sub(f) f.CmdReturn.PerformClick()),
            Use(Of S_view2)(Sub(f) f.Close()),
            Use(Of S_print)(Sub(f) f.CmdReturn.PerformClick()))
        menu.Close()

        Assert.Equal("明細００１,明細００３", listed)
        Dim printed As List(Of String) = Rows("SELECT * FROM p_明細 ORDER BY [Print SEQ]")
        Assert.Equal(11, printed.Count)
        ' The two rows by date, then blank lines up to 11.
        Assert.Equal({"1|2026/12/08|甲|所1|1|5", "2|2026/12/09|乙|所2|2|7", "3|||||"}, printed.Take(3))
        Assert.Equal({"令和８年１２月|東京都千代田区1|試験石油|令和|13|0045|07"}, Rows("p_明細ヘッダ"))
        Assert.Contains("Month: 令和８年１２月", preview)
        ' The registration number appears without its trailing -A.
        Assert.Contains("MotouriCode_Meisai: 13-0045-07", preview)
        ' Each preview row is prefixed by its copy label.
        Assert.Contains("（全石協控）" & vbTab & "2" & vbTab & "2026/12/09" & vbTab & "乙", preview)
        Assert.Equal("（全石協控）11（県石協控）11（元売会社控）11（販売業者控）11", Copies(preview))
    End Sub

    <Fact>
    Public Sub NothingChosenOrNoRowsGivesAMessage()
        MakeSheets()
        Dim seen As New List(Of String)
        Dim f As S_print = Shown(S_print.DefInstance)
        ' Nothing is selected yet, so a prompt is expected.
        seen.AddRange(Answering(Sub() f.CmdPrint.PerformClick(), "OK"))
        f.ListView1.Items(0).Selected = True
        Working(Sub() f.CmdPrint.PerformClick(),
            Use(Of S_view2)(Sub(v) v.btnMaisai.PerformClick()),
            Use(Of S_print2)(Sub(p)
                                 ' Nothing is selected in S_print2 at first. Items(0) is 明細００１,
                                 ' which has no rows and so gives 印刷エラー.
                                 seen.AddRange(Answering(Sub() p.CmdPrint.PerformClick(), "OK"))
                                 p.ListView1.Items(0).Selected = True
                                 seen.AddRange(Answering(Sub() p.CmdPrint.PerformClick(), "OK"))
                                 p.CmdReturn.PerformClick()
                             End Sub),
            Use(Of S_view2)(Sub(v) v.Close()))
        f.Close()

        Assert.Equal(3, seen.Count)
        ' Only the text is checked, not the title.
        Assert.EndsWith("|印刷する総括表を選択してください。", seen(0))
        Assert.EndsWith("|印刷する明細を選択してください。", seen(1))
        Assert.Equal("印刷エラー|データがありません。", seen(2))
    End Sub

End Class
