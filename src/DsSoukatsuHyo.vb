''' <summary>
''' The data set of SoukatsuHyo.rdlc. DataTable1 has the columns of the SELECT that S_view1 and
''' S_view2 fill it with: REP_TYPE and the columns of p_総括表.
''' </summary>
Public Class DsSoukatsuHyo
    Inherits DataSet

    Public ReadOnly Property DataTable1 As New DataTable("DataTable1")

    Public Sub New()
        DataTable1.Columns.Add("REP_TYPE", GetType(String))
        DataTable1.Columns.Add("Print SEQ", GetType(Integer))
        For Each col As String In {"日付", "氏名", "所在地", "電話番号", "所属農林漁協等組合名"}
            DataTable1.Columns.Add(col, GetType(String))
        Next
        DataTable1.Columns.Add("購入数量", GetType(Integer))
        Tables.Add(DataTable1)
    End Sub

End Class
