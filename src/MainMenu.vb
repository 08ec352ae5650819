''' <summary>
''' The program's menu. Each button hides the menu and shows its screen; the screen's own return
''' shows the menu again.
''' </summary>
Friend Class MainMenu
    Inherits BaseForm

    Private Shared m_vb6FormDefInstance As MainMenu
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームの場合は最初のインスタンスを既定インスタンスにする
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As MainMenu
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New MainMenu()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As MainMenu)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub MainMenu_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        LblTitle.Text = Title
    End Sub

    Private Sub CmdFMain_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdFMain.Click
        Dim f As New F_Main
        f.Show()
        Me.Hide()
    End Sub

    Private Sub CmdJList_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdJList.Click
        J_List.DefInstance.Show()
        Me.Hide()
    End Sub

    Private Sub CmdKList_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdKList.Click
        K_List.DefInstance.Show()
        Me.Hide()
    End Sub

    Private Sub CmdSHyou_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdSHyou.Click
        S_hyou.DefInstance.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' S_print's 戻る only closes it, so it is shown modally and the menu stays. A closed dialog is
    ''' only hidden, and its Load would list the sheets again on the next showing: it is disposed.
    ''' </summary>
    Private Sub CmdSPrint_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdSPrint.Click
        S_print.DefInstance.ShowDialog()
        S_print.DefInstance.Dispose()
    End Sub

    Private Sub CmdEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdEnd.Click
        DB.Close()
        Application.Exit()
    End Sub

End Class
