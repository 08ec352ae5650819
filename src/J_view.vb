' On load, the shared DAO database is closed, the table p_登録番号一覧 is read over an OLE DB connection
' into a typed DataSet, and that table is bound to a local RDLC report shown in print layout. The
' DAO database is then reopened on the same file.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class J_view

    Private Sub J_view_Load(sender As Object, e As EventArgs) Handles Me.Load
        Const PROVIDER As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
        Dim da As OleDbDataAdapter
        Dim com As OleDbCommand
        Dim dss As DsListJigyosyo

        Dim DataSource As String
        ' This is the same mdb file in the GetPath() folder that DB is reopened on at the end.
        DataSource = PROVIDER & "Data Source=" & GetPath() & "\KOKU-A-DB4.mdb;" &
                      "Persist Security Info=False"  'Access97対応

        'DAOを閉じる
        DB.Close()

        'ADOで読み込んでDataSetを作成する
        Using cn As New OleDbConnection(DataSource)
            cn.Open()
            com = New OleDbCommand("SELECT * FROM p_登録番号一覧", cn)
            da = New OleDbDataAdapter(com)
            dss = New DsListJigyosyo
            da.Fill(dss.DataTable1)
            '読み込みが終わったので、レポート用のコントロールにセット
            ReportViewer1.Reset()
            ReportViewer1.ProcessingMode =
                      Microsoft.Reporting.WinForms.ProcessingMode.Local
            'レポートファイルのパス
            ReportViewer1.LocalReport.ReportPath =
                      GetPath() & "\ListJigyousyo.rdlc"
            'DataSetが複数ならこの作業を繰り返す
            Dim ds As New Microsoft.Reporting.WinForms.ReportDataSource()
            ' The name must match the dataset name declared inside ListJigyousyo.rdlc.
            ds.Name = "DataSet1"
            ds.Value = dss.DataTable1

            '印刷プレビュー設定
            ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

            ' Reset earlier cleared any previous sources, so this is the only one bound.
            ReportViewer1.LocalReport.DataSources.Add(ds)

            ' The report renders only after its data source has been attached.
            ReportViewer1.RefreshReport()
        End Using

        'DAO再開
        DB = DAODBEngine_definst.OpenDatabase(GetPath() & "\KOKU-A-DB4.mdb") 'データベースを開く

    End Sub
End Class
