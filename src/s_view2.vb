' Shows a printable summary report ("総括表") whose pages are repeated once for each copy label
' ticked in the checkboxes. Every checkbox handler ends in cb_CheckedChanged, which rebuilds the
' whole report. It builds a UNION ALL query over p_総括表, fills the typed dataset from the Access
' database in the GetPath() folder, passes header values from p_総括表ヘッダ as report parameters, and
' refreshes the viewer. The test-copy box (cbTest) and the four copy boxes exclude each other,
' while the four copy boxes can be combined freely.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class S_view2

    ''' <summary>
    ''' Runs the rebuild once so the viewer matches the checkbox states the form opens with, or is
    ''' hidden if none are ticked.
    ''' </summary>
    Private Sub S_view2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '総括表印刷
        cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbTest_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbTest.CheckedChanged
        ' cb_CheckedChanged is detached from the four boxes while they are cleared, then
        ' reattached, and the report is rebuilt once at the end.
        If cbTest.Checked Then
            '「確認用」にチェックを入れたときには、他にチェックしているものをはずす
            RemoveHandler cbZenseki.CheckedChanged, AddressOf cb_CheckedChanged
            RemoveHandler cbKenseki.CheckedChanged, AddressOf cb_CheckedChanged
            RemoveHandler cbMotouri.CheckedChanged, AddressOf cb_CheckedChanged
            RemoveHandler cbHanbai.CheckedChanged, AddressOf cb_CheckedChanged

            cbZenseki.Checked = False
            cbKenseki.Checked = False
            cbMotouri.Checked = False
            cbHanbai.Checked = False

            AddHandler cbZenseki.CheckedChanged, AddressOf cb_CheckedChanged
            AddHandler cbKenseki.CheckedChanged, AddressOf cb_CheckedChanged
            AddHandler cbMotouri.CheckedChanged, AddressOf cb_CheckedChanged
            AddHandler cbHanbai.CheckedChanged, AddressOf cb_CheckedChanged
        End If
        cb_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The same pattern repeats in the next three handlers. cbTest_CheckedChanged is detached while
    ''' cbTest is cleared, so its own clearing logic and rebuild don't run from this change.
    ''' </summary>
    Private Sub cbZenseki_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbZenseki.CheckedChanged
        If cbZenseki.Checked Then
            '他のチェックを入れたときは確認用のチェックを外す
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbKenseki_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbKenseki.CheckedChanged
        If cbKenseki.Checked Then
            '他のチェックを入れたときは確認用のチェックを外す
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbMotouri_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbMotouri.CheckedChanged
        If cbMotouri.Checked Then
            '他のチェックを入れたときは確認用のチェックを外す
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbHanbai_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbHanbai.CheckedChanged
        If cbHanbai.Checked Then
            '他のチェックを入れたときは確認用のチェックを外す
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        cb_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Each ticked box adds one SELECT that tags every p_総括表 row with its copy label in REP_TYPE,
    ''' always in the order Zenseki, Kenseki, Motouri, Hanbai, Test. For example, with cbZenseki and
    ''' cbHanbai ticked, the query is the 全石協控 SELECT, UNION ALL, then the 販売業者控 SELECT, so each row
    ''' appears twice.
    ''' </summary>
    Private Sub cb_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbKenseki.CheckedChanged, cbZenseki.CheckedChanged, cbHanbai.CheckedChanged, cbMotouri.CheckedChanged
        Dim strSQL As String = String.Empty

        If cbZenseki.Checked Then
            ' UNION ALL is added only when a SELECT is already present, so the query never starts
            ' with it.
            If strSQL.Length > 0 Then
                strSQL = strSQL & " UNION ALL"
            End If
            strSQL = strSQL & " SELECT '（全石協控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbKenseki.Checked Then
            If strSQL.Length > 0 Then
                strSQL = strSQL & " UNION ALL"
            End If
            strSQL = strSQL & " SELECT '（県石協控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbMotouri.Checked Then
            If strSQL.Length > 0 Then
                strSQL = strSQL & " UNION ALL"
            End If
            strSQL = strSQL & " SELECT '（元売会社控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbHanbai.Checked Then
            If strSQL.Length > 0 Then
                strSQL = strSQL & " UNION ALL"
            End If
            strSQL = strSQL & " SELECT '（販売業者控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbTest.Checked Then
            If strSQL.Length > 0 Then
                strSQL = strSQL & " UNION ALL"
            End If
            strSQL = strSQL & " SELECT '（確認用）' AS REP_TYPE, * FROM p_総括表"
        End If


        ' With no box ticked, the query stays empty, and the viewer is hidden instead of running
        ' an empty query.
        If strSQL.Length = 0 Then
            ReportViewer1.Visible = False
            Exit Sub
        Else
            ReportViewer1.Visible = True
        End If

        Dim ds As New DsSoukatsuHyo

        Dim strConnectionString As String
        strConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                              "Data Source=" & GetPath() & "\KOKU-A-DB4.mdb;" &
                              "Persist Security Info=False"

        Using cnn As OleDbConnection = New OleDbConnection(strConnectionString)
            cnn.Open()

            Dim cmd As New OleDbCommand(strSQL, cnn)
            Dim dataAdapter As New OleDbDataAdapter(cmd)
            ' Fill loads DataTable1 from the query, and the Using block closes the connection as
            ' soon as the fill is done.
            dataAdapter.Fill(ds.DataTable1)
        End Using

        ' Reset returns the viewer to its defaults, so the data source added below doesn't sit
        ' beside one from an earlier rebuild.
        ReportViewer1.Reset()
        ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        ' The report file is found beside the database, in the GetPath() folder.
        ReportViewer1.LocalReport.ReportPath = GetPath() & "\SoukatsuHyo.rdlc"

        Dim myParameters As New List(Of ReportParameter)()

        ' All header parameters come from the recordset's current record. Their names must match
        ' the parameters declared in SoukatsuHyo.rdlc.
        Dim utpTable = DB.OpenRecordset("p_総括表ヘッダ")
        myParameters.Add(New ReportParameter("KenCode", utpTable.Fields("県コード").Value.ToString))
        myParameters.Add(New ReportParameter("GyoshaNumber", utpTable.Fields("業者番号").Value.ToString))
        myParameters.Add(New ReportParameter("MotouriCode", utpTable.Fields("元売コード").Value.ToString))
        ' The month value is wrapped in brackets with 分, so a value of 5 becomes "（ 5分 ）".
        myParameters.Add(New ReportParameter("Month", "（ " & utpTable.Fields("処理年月").Value.ToString & "分 ）"))
        myParameters.Add(New ReportParameter("Motouri", utpTable.Fields("元売").Value.ToString))
        myParameters.Add(New ReportParameter("Kyokyusaki", utpTable.Fields("直近供給先").Value.ToString))
        myParameters.Add(New ReportParameter("HanbaiAddress", utpTable.Fields("販売業者住所").Value.ToString))
        myParameters.Add(New ReportParameter("HanbaiName", utpTable.Fields("販売業者氏名").Value.ToString & "　　印"))

        ' The stored date text is followed by blank spaced 年, 月 and 日 fields to be filled in on
        ' paper.
        myParameters.Add(New ReportParameter("DateCol", utpTable.Fields("日付欄").Value.ToString & "　　　　　　　　年　　　　　　　　月　　　　　　　　日"))
        utpTable.Close()

        ReportViewer1.LocalReport.SetParameters(myParameters)


        'パラメータ以外のデータの受け渡し
        Dim dataS As ReportDataSource = New ReportDataSource()
        ' "DataSet1" must match the dataset name used inside the report definition, or the report
        ' finds no rows.
        dataS.Name = "DataSet1"
        dataS.Value = ds.DataTable1
        ReportViewer1.LocalReport.DataSources.Add(dataS)

        ReportViewer1.RefreshReport()

    End Sub

    Private Sub btnMaisai_Click(sender As System.Object, e As System.EventArgs) Handles btnMaisai.Click
        'S_print2クラスをインスタンス化
        Dim s_print As New S_print2
        '「印刷」フォームを表示する
        'フォームがモーダルウィンドウで表示される
        s_print.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the dialog returns.
        s_print.Dispose()

    End Sub
End Class
