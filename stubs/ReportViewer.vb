' Stand-in for the ReportViewer control (Microsoft.Reporting.WinForms), which Mono lacks. It is a
' plain viewer, not a renderer: it reads the report definition (.rdlc) for its data sets, fields
' and parameters, and shows the parameter values and the data rows as text, with no page layout.
Imports System.Xml.Linq

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Enum DisplayMode
        Normal = 0
        PrintLayout = 1
    End Enum

    Public Class ReportParameter
        Public ReadOnly Name As String
        Public ReadOnly Value As String

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public ReadOnly DataSources As New List(Of ReportDataSource)
        Friend ReadOnly Parameters As New List(Of ReportParameter)

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            Me.Parameters.AddRange(parameters)
        End Sub
    End Class

    ''' <summary>
    ''' Shows the report as text, or, as the real viewer does, an error in its place when the
    ''' report file is missing, a data set has no data source of its name, or a parameter is set
    ''' that the report does not declare.
    ''' </summary>
    Public Class ReportViewer
        Inherits TextBox

        Public Property ProcessingMode As ProcessingMode
        Public Property LocalReport As New LocalReport

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Both
            WordWrap = False
        End Sub

        Public Sub Reset()
            LocalReport = New LocalReport
            Text = ""
        End Sub

        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
        End Sub

        Public Sub RefreshReport()
            Try
                Text = Render()
            Catch ex As Exception
                Text = "レポートの処理中にエラーが発生しました。" & vbCrLf & ex.Message
            End Try
        End Sub

        Private Function Render() As String
            Dim rdl As XDocument = XDocument.Load(LocalReport.ReportPath.Replace("\", "/"))
            Dim sb As New Text.StringBuilder
            Dim declared As New List(Of String)
            For Each p As XElement In rdl.Descendants().Where(Function(e) e.Name.LocalName = "ReportParameter")
                declared.Add(p.Attribute("Name").Value)
            Next
            For Each p As ReportParameter In LocalReport.Parameters
                If Not declared.Contains(p.Name) Then Throw New ArgumentException("パラメーター '" & p.Name & "' はこのレポートに存在しません。")
                sb.AppendLine(p.Name & ": " & p.Value)
            Next
            For Each ds As XElement In rdl.Descendants().Where(Function(e) e.Name.LocalName = "DataSet")
                Dim name As String = ds.Attribute("Name").Value
                Dim source As ReportDataSource = LocalReport.DataSources.Find(Function(d) d.Name = name)
                If source Is Nothing Then Throw New InvalidOperationException("データセット '" & name & "' のデータ ソース インスタンスが指定されていません。")
                Dim fields As New List(Of String)
                For Each f As XElement In ds.Descendants().Where(Function(e) e.Name.LocalName = "DataField")
                    fields.Add(f.Value)
                Next
                sb.AppendLine(String.Join(vbTab, fields))
                For Each row As DataRow In CType(source.Value, DataTable).Rows
                    sb.AppendLine(String.Join(vbTab, fields.Select(Function(f) row(f).ToString())))
                Next
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
