' Builds a printable detail report whose copies are chosen by five checkboxes: the four copy boxes
' can be combined, while the confirmation box cbTest excludes them all. Every checkbox change ends
' in cb_CheckedChanged, which makes one query with one SELECT of p_明細 per checked box, each tagged
' with that copy's label. It fills DsMeisaiHyo.DataTable1 through OleDb from the same mdb that
' Module1 opens with DAO. It reads the header parameters from p_明細ヘッダ through Module1.DB and shows
' MeisaiHyo.rdlc, or hides the viewer when no box is checked.
Imports System
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms

Public Class S_view3

    '** FormLoad時実行
    Private Sub S_view3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Builds once on load so the viewer matches the checkboxes' starting states, hidden if
        ' none are checked.
        Me.cb_CheckedChanged(sender, e)
    End Sub

    '********************************************************
    '   チェックボタン時処理
    '********************************************************
    Private Sub cbTest_CheckedChanged(sender As Object, e As EventArgs) Handles cbTest.CheckedChanged
        If cbTest.Checked Then
            ' Detached while the four copy boxes are cleared, so clearing them does not rebuild
            ' the report through cb_CheckedChanged once per box; the single rebuild comes at the
            ' end.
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
        ' Rebuilds whether cbTest was checked or cleared, so clearing it alone can leave no box
        ' checked and hide the viewer.
        Me.cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbZenseki_CheckedChanged(sender As Object, e As EventArgs) Handles cbZenseki.CheckedChanged
        If cbZenseki.Checked Then
            ' cbTest's handler is detached while it is cleared, so its own rebuild and the
            ' clearing of the other boxes do not run.
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        Me.cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbKenseki_CheckedChanged(sender As Object, e As EventArgs) Handles cbKenseki.CheckedChanged
        If cbKenseki.Checked Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        Me.cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbMotouri_CheckedChanged(sender As Object, e As EventArgs) Handles cbMotouri.CheckedChanged
        If cbMotouri.Checked Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        Me.cb_CheckedChanged(sender, e)
    End Sub

    Private Sub cbHanbai_CheckedChanged(sender As Object, e As EventArgs) Handles cbHanbai.CheckedChanged
        If cbHanbai.Checked Then
            RemoveHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
            cbTest.Checked = False
            AddHandler cbTest.CheckedChanged, AddressOf cbTest_CheckedChanged
        End If
        Me.cb_CheckedChanged(sender, e)
    End Sub

    'チェック変更時処理
    Private Sub cb_CheckedChanged(sender As Object, e As EventArgs) Handles cbZenseki.CheckedChanged, cbHanbai.CheckedChanged, cbMotouri.CheckedChanged, cbKenseki.CheckedChanged
        ' Each checked box appends a SELECT, and UNION ALL is added only when something is already
        ' there. With Zenseki and Hanbai checked, the query is " SELECT '（全石協控）'… FROM p_明細 UNION
        ' ALL SELECT '（販売業者控）'… FROM p_明細", so every p_明細 row appears once per checked copy.
        Dim SQL = String.Empty

        If cbZenseki.Checked Then
            If SQL.Length > 0 Then SQL = SQL & " UNION ALL"
            SQL = SQL & " SELECT '（全石協控）' AS REP_TYPE, * FROM p_明細"
        End If
        If cbKenseki.Checked Then
            If SQL.Length > 0 Then SQL = SQL & " UNION ALL"
            SQL = SQL & " SELECT '（県石協控）' AS REP_TYPE, * FROM p_明細"
        End If
        If cbMotouri.Checked Then
            If SQL.Length > 0 Then SQL = SQL & " UNION ALL"
            SQL = SQL & " SELECT '（元売会社控）' AS REP_TYPE, * FROM p_明細"
        End If
        If cbHanbai.Checked Then
            If SQL.Length > 0 Then SQL = SQL & " UNION ALL"
            SQL = SQL & " SELECT '（販売業者控）' AS REP_TYPE, * FROM p_明細"
        End If
        If cbTest.Checked Then
            If SQL.Length > 0 Then SQL = SQL & " UNION ALL"
            SQL = SQL & " SELECT '（確認用）' AS REP_TYPE, * FROM p_明細"
        End If

        ' No box checked means no query; the viewer is hidden and the database is not touched.
        If SQL.Length = 0 Then
            ReportViewer1.Visible = False
        Else
            ReportViewer1.Visible = True

            'レポートのデータ元になるDataSet
            Dim ds = New DsMeisaiHyo

            ' Points at the same KOKU-A-DB4.mdb beside the program that Module1.Main opens with
            ' DAO.
            Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                    & "Data Source=" & VB6.GetPath() & "\KOKU-A-DB4.mdb" _
                    & ";Persist Security Info=False"

            ' The connection is closed when Fill is done; the filled DataTable1 keeps its rows.
            Using con = New System.Data.OleDb.OleDbConnection(strCon)
                'データベースを開く
                con.Open()

                'DataSetに入れるDataTableを取得
                Dim cmd = New System.Data.OleDb.OleDbCommand(SQL, con)
                Dim da = New System.Data.OleDb.OleDbDataAdapter(cmd)

                ' SQL を実行して取得した結果を DataSet の DataTable に格納
                da.Fill(ds.DataTable1)

            End Using

            ' Resetting gives each rebuild a fresh LocalReport, so the data source added below
            ' does not pile up on those of earlier runs.
            Call ReportViewer1.Reset()
            Call ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            ' This file is looked up beside the mdb, in the VB6.GetPath folder.
            ReportViewer1.LocalReport.ReportPath = VB6.GetPath() & "\MeisaiHyo.rdlc"

            'ヘッダー項目
            Dim listparams As New List(Of ReportParameter)        'ヘッダーデータ取得用

            'ヘッダーテーブル情報取得
            Dim rs = Module1.DB.OpenRecordset("p_明細ヘッダ")
            ' Reads only the recordset's current record, the first row of p_明細ヘッダ.
            listparams.Add(New ReportParameter("Month", rs.Fields.Item("処理年月").Value.ToString()))
            listparams.Add(New ReportParameter("HanbaiAddress", rs.Fields.Item("販売業者住所").Value.ToString()))
            listparams.Add(New ReportParameter("HanbaiName", rs.Fields.Item("販売業者氏名").Value.ToString()))
            ' The stored 日付欄 text is followed by full-width spaces and 年, 月, 日, leaving room to
            ' write in a date.
            listparams.Add(New ReportParameter("DateCol", rs.Fields.Item("日付欄").Value.ToString() & "　　　　　　　　年　　　　　　　　月　　　　　　　　日"))
            ' The three codes are joined with hyphens; for example 県コード 13, 業者番号 045 and 元売コード 2
            ' give "13-045-2".
            listparams.Add(New ReportParameter("MotouriCode_Meisai", rs.Fields.Item("県コード").Value.ToString() & "-" & rs.Fields.Item("業者番号").Value.ToString() & "-" & rs.Fields.Item("元売コード").Value.ToString()))
            rs.Close()

            ' Parameters are set after ReportPath, since the names must match those the rdlc
            ' defines.
            Call ReportViewer1.LocalReport.SetParameters(listparams)

            'レポートのデータソースを設定
            Dim rds = New ReportDataSource
            ' This name must match the dataset name used inside MeisaiHyo.rdlc.
            rds.Name = "DataSet1"
            rds.Value = ds.DataTable1
            Call ReportViewer1.LocalReport.DataSources.Add(rds)

            ReportViewer1.RefreshReport()
        End If


    End Sub


End Class
