' Shows a summary report in a ReportViewer, with one copy of the same data for each checked copy
' box. Every checkbox change ends in cb_CheckedChanged. It builds a UNION ALL query over p_総括表
' with a label column for each copy, fills a typed dataset from the Access database, reads header
' values from p_総括表ヘッダ into report parameters and refreshes the viewer. The confirmation box
' cbTest and the four copy boxes exclude each other: checking either side clears the other while
' the handler that would react to that clearing is detached.
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms
Imports System.Data.OleDb

Imports Microsoft.Reporting.WinForms

Public Class S_view1

    ''' <summary>
    ''' Renders the report for the checkbox states set in the designer, or hides the viewer when
    ''' none is checked.
    ''' </summary>
    Private Sub S_view1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cb_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Checking the confirmation box clears all four copy boxes. cb_CheckedChanged is detached
    ''' meanwhile, so its Handles subscription does not fire for each cleared box, and it is
    ''' reattached before the direct call below rebuilds the report.
    ''' </summary>
    Private Sub cbTest_CheckedChanged(sender As Object, e As EventArgs) Handles cbTest.CheckedChanged

        If cbTest.Checked = True Then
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
    ''' Checking this copy box clears cbTest while cbTest_CheckedChanged is detached, so that
    ''' handler does not run for the programmatic change; the report is then rebuilt from the new
    ''' states.
    ''' </summary>
    Private Sub cbZenseki_CheckedChanged(sender As Object, e As EventArgs) Handles cbZenseki.CheckedChanged

        If cbZenseki.Checked = True Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If

        cb_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Same exclusion of cbTest as for cbZenseki.
    ''' </summary>
    Private Sub cbKenseki_CheckedChanged(sender As Object, e As EventArgs) Handles cbKenseki.CheckedChanged

        If cbKenseki.Checked = True Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If

        cb_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Same exclusion of cbTest as for cbZenseki.
    ''' </summary>
    Private Sub cbMotouri_CheckedChanged(sender As Object, e As EventArgs) Handles cbMotouri.CheckedChanged

        If cbMotouri.Checked = True Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If

        cb_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Same exclusion of cbTest as for cbZenseki.
    ''' </summary>
    Private Sub cbHanbai_CheckedChanged(sender As Object, e As EventArgs) Handles cbHanbai.CheckedChanged

        If cbHanbai.Checked = True Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If

        cb_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Adds one SELECT for each checked box, in the fixed order Zenseki, Kenseki, Motouri, Hanbai,
    ''' Test, each tagging every row of p_総括表 with its copy label in REP_TYPE. With Zenseki and
    ''' Hanbai checked, the table holds each row twice, once labelled （全石協控） and once （販売業者控）.
    ''' </summary>
    Private Sub cb_CheckedChanged(sender As Object, e As EventArgs) Handles cbKenseki.CheckedChanged, cbZenseki.CheckedChanged, cbHanbai.CheckedChanged, cbMotouri.CheckedChanged
        Dim sql As String = String.Empty

        If cbZenseki.Checked = True Then
            ' The separator is added only after an earlier SELECT, so the text never starts with
            ' UNION ALL.
            If sql.Length > 0 Then sql &= " UNION ALL"
            sql &= " SELECT '（全石協控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbKenseki.Checked = True Then
            If sql.Length > 0 Then sql &= " UNION ALL"
            sql &= " SELECT '（県石協控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbMotouri.Checked = True Then
            If sql.Length > 0 Then sql &= " UNION ALL"
            sql &= " SELECT '（元売会社控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbHanbai.Checked = True Then
            If sql.Length > 0 Then sql &= " UNION ALL"
            sql &= " SELECT '（販売業者控）' AS REP_TYPE, * FROM p_総括表"
        End If
        If cbTest.Checked = True Then
            If sql.Length > 0 Then sql &= " UNION ALL"
            sql &= " SELECT '（確認用）' AS REP_TYPE, * FROM p_総括表"
        End If

        ' With nothing checked, the viewer is hidden and the database is not touched.
        If sql.Length = 0 Then
            Me.ReportViewer1.Visible = False
            Return
        Else
            Me.ReportViewer1.Visible = True
        End If

        'DataSetにレポート用データをロードする
        Dim ds As New DsSoukatsuHyo
        ' The Jet provider opens KOKU-A-DB4.mdb in the folder returned by GetPath; the report
        ' definition is read from that same folder.
        Dim conStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Microsoft.VisualBasic.Compatibility.VB6.Support.GetPath() & "\KOKU-A-DB4.mdb;Persist Security Info=False"
        Using cn As New System.Data.OleDb.OleDbConnection(conStr)
            cn.Open()
            Dim cmd As New OleDbCommand(sql, cn)
            Dim adp As New OleDbDataAdapter(cmd)
            adp.Fill(ds.DataTable1)
        End Using

        ' Reset discards the previous local report with its parameters and data sources, so adding
        ' rd below does not pile up data sources across checkbox changes.
        Me.ReportViewer1.Reset()

        'デザイン モードを解除する
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)

        'レポートに使用するrdlcファイルのパスを指定
        Me.ReportViewer1.LocalReport.ReportPath = Microsoft.VisualBasic.Compatibility.VB6.Support.GetPath() & "\SoukatsuHyo.rdlc"

        'プレビューに渡すパラメータを生成
        Dim IP As New System.Collections.Generic.List(Of Microsoft.Reporting.WinForms.ReportParameter)()

        ' Header values come from the record the recordset is positioned on right after opening,
        ' the first row of p_総括表ヘッダ.
        Dim rs As DAO.Recordset = DB.OpenRecordset("p_総括表ヘッダ")

        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("KenCode", rs.Fields("県コード").Value.ToString))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("GyoshaNumber", rs.Fields("業者番号").Value.ToString))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("MotouriCode", rs.Fields("元売コード").Value.ToString))
        ' Month wraps the processing month in full-width parentheses with 分, HanbaiName appends a
        ' seal mark, and DateCol appends blank year, month and day slots padded with full-width
        ' spaces.
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("Month", "（ " & rs.Fields("処理年月").Value.ToString & "分 ）"))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("Motouri", rs.Fields("元売").Value.ToString))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("Kyokyusaki", rs.Fields("直近供給先").Value.ToString))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("HanbaiAddress", rs.Fields("販売業者住所").Value.ToString))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("HanbaiName", rs.Fields("販売業者氏名").Value.ToString & "　　印"))
        IP.Add(New Microsoft.Reporting.WinForms.ReportParameter("DateCol", rs.Fields("日付欄").Value.ToString & "　　　　　　　　年　　　　　　　　月　　　　　　　　日"))
        rs.Close()

        'プレビューにパラメータを渡す。
        Me.ReportViewer1.LocalReport.SetParameters(IP)

        'プレビューにデータを渡す。
        Dim rd As New Microsoft.Reporting.WinForms.ReportDataSource

        '                                          ↓データセットのデータテーブル名にすること。
        rd.Name = "DataSet1"
        ' The table passed here carries the REP_TYPE column added by the query next to the columns
        ' of p_総括表.
        rd.Value = ds.DataTable1
        Me.ReportViewer1.LocalReport.DataSources.Add(rd)

        'レポートの再表示
        Me.ReportViewer1.RefreshReport()

    End Sub

End Class
