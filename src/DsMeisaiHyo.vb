''' <summary>
''' The data set of MeisaiHyo.rdlc. DataTable1 has the columns of the SELECT that S_view3 fills
''' it with: REP_TYPE and the columns of p_明細.
''' </summary>
Public Class DsMeisaiHyo
    Inherits DataSet

    Public ReadOnly Property DataTable1 As New DataTable("DataTable1")

    Public Sub New()
        DataTable1.Columns.Add("REP_TYPE", GetType(String))
        DataTable1.Columns.Add("Print SEQ", GetType(Integer))
        For Each col As String In {"日付", "氏名", "所在地", "電話番号"}
            DataTable1.Columns.Add(col, GetType(String))
        Next
        DataTable1.Columns.Add("購入数量", GetType(Integer))
        Tables.Add(DataTable1)
    End Sub

End Class
