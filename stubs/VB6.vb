' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which Mono
' lacks. Only the members the program calls are here.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        ''' <summary>The program's folder, without a trailing separator.</summary>
        Public Function GetPath() As String
            Return IO.Path.GetDirectoryName(GetType(Support).Assembly.Location)
        End Function
    End Module

End Namespace
