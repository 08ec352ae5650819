' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which Mono
' lacks. Only the members the program calls are here.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        ''' <summary>The program's folder, without a trailing separator.</summary>
        Public Function GetPath() As String
            Return IO.Path.GetDirectoryName(GetType(Support).Assembly.Location)
        End Function

        ''' <summary>
        ''' Only Expression and Style are accepted here. The public VB6 Format also takes optional
        ''' first-day-of-week and first-week-of-year arguments, so a call that passes them does not
        ''' compile against this stub.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Module

    ''' <summary>A VB6 control array: the designer gives each member its index.</summary>
    Public Class BaseControlArray(Of T As Control)
        Inherits ComponentModel.Component
        Implements ComponentModel.ISupportInitialize
        Protected ReadOnly Members As New SortedDictionary(Of Short, T)

        Public Sub New(ByVal Container As ComponentModel.IContainer)
            Container.Add(Me)
        End Sub

        Public Overridable Sub SetIndex(ByVal o As T, ByVal Index As Short)
            Members(Index) = o
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            Return Members.First(Function(m) m.Value Is o).Key
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return Members(Index)
            End Get
        End Property

        Public Function UBound() As Short
            Return Members.Keys.Max()
        End Function

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)

        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>Raises its members' KeyPress and Leave, with the member box as sender.</summary>
    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)
        Public Event KeyPress As KeyPressEventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal Container As ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub

        Public Overrides Sub SetIndex(ByVal o As TextBox, ByVal Index As Short)
            MyBase.SetIndex(o, Index)
            AddHandler o.KeyPress, Sub(sender, e) RaiseEvent KeyPress(sender, e)
            AddHandler o.Leave, Sub(sender, e) RaiseEvent Leave(sender, e)
        End Sub
    End Class

End Namespace
