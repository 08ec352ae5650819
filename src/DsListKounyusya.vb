''' <summary>
''' K_view's data: DataTable1 holds the columns of p_購入者一覧, which ListKounyusya.rdlc reads
''' as DataSet1.
''' </summary>
Public Class DsListKounyusya
    Inherits DataSet

    Public ReadOnly DataTable1 As New DataTable("DataTable1")

    Public Sub New()
        DataSetName = "DsListKounyusya"
        DataTable1.Columns.Add("Print SEQ", GetType(Integer))
        DataTable1.Columns.Add("SEQ_購入者", GetType(Integer))
        DataTable1.Columns.Add("氏名", GetType(String))
        DataTable1.Columns.Add("フリガナ", GetType(String))
        DataTable1.Columns.Add("所在地", GetType(String))
        DataTable1.Columns.Add("電話番号", GetType(String))
        DataTable1.Columns.Add("所属農林漁協等組合名", GetType(String))
        Tables.Add(DataTable1)
    End Sub
End Class
