''' <summary>
''' 事業所一覧リストのデータセット。DataTable1 は p_登録番号一覧 の列を持つ (J_view が詰めて
''' ListJigyousyo.rdlc の DataSet1 に渡す)。
''' </summary>
Public Class DsListJigyosyo
    Inherits DataSet

    Public ReadOnly Property DataTable1 As New DataTable("DataTable1")

    Public Sub New()
        DataTable1.Columns.Add("No", GetType(Integer))
        DataTable1.Columns.Add("SEQ_登録番号", GetType(Integer))
        For Each col As String In {"登録番号", "名称", "所在地", "電話番号", "系列名", "二者三者の別", "直近供給先"}
            DataTable1.Columns.Add(col, GetType(String))
        Next
        Tables.Add(DataTable1)
    End Sub

End Class
