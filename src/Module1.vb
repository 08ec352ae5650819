Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms

''' <summary>
''' State shared by every form in the program.
''' </summary>
Module Module1

    ''' <summary>
    ''' S_view3 reads the header record through this, so it must be open before a preview is built.
    ''' </summary>
    Public DB As DAO.Database

    Public Const Title As String = "農林漁業用国産Ａ重油　総括表作成支援システム"
    '*******************************************************
    'システム変数
    '*******************************************************
    Public SSNo As String
    '元売 JA県 その他に接続時の情報を格納
    Public myTouroku As String
    Public myYear, myMonth As Short         '登録年月・・納品年月を入力する事にしたので不使用に・・
    Public myInputer As String              '入力者名
    Public myTable As String
    Public myTable2 As String
    Public myForm As String                 '起動フォーム名
    '**’07/10/10 追加 ****************************************************
    Public myTouroku1 As String             '登録会社取得用 
    Public myTouroku2 As String             '登録会社取得用 
    Public myTouroku3 As String             '登録会社取得用 
    Public myTouroku4 As String             '登録会社取得用 
    Public myTouroku5 As String             '登録会社取得用 
    '*********************************************************************

    Public m_Pages As Integer               'レポートページ数
    Public m_Reccnt As Integer              'レポート印字件数

    Public myGoukei As Integer              '年計
    Public myJigyousyo As String            '事業所名
    Public myNisya As String                '荷卸事業所名
    Public myKyoukyu As String              '販売業者名（供給事業所）
    Public myMeisai As Short                '頁用レコードカウント
    Public myMeisai2 As Short               '頁用レコードカウント
    Public myNewOldFlag As Boolean          '新旧地区用印字フラグ

    Public myR As Short                     '行数
    Public myC As Short                     '印字限界数

    ''' <summary>
    ''' Win32 SetWindowPos. HWND_TOPMOST keeps the window above non-topmost windows.
    ''' </summary>
    Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Public Const HWND_TOPMOST As Short = -1
    ''' <summary>
    ''' NOMOVE, NOSIZE and SHOWWINDOW combine as 2 Or 1 Or &amp;H40 = &amp;H43, which keeps position
    ''' and size and shows the window.
    ''' </summary>
    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOSIZE As Short = 1
    Public Const SWP_SHOWWINDOW As Short = &H40S

    ''' <summary>
    ''' The start: opens the database beside the program, then runs the menu until it ends.
    ''' </summary>
    Public Sub Main()
        DB = DAODBEngine_definst.OpenDatabase(Compatibility.VB6.GetPath() & "\KOKU-A-DB4.mdb")
        Application.Run(MainMenu.DefInstance)
    End Sub

    '購入者の選択リストの項目は 氏名 & "   " & SEQ_購入者
    ''' <summary>The part after the three spaces of a list item: its SEQ_購入者.</summary>
    Public Function GetSEQ(ByVal myItem As String) As String
        Dim i As Integer = InStrRev(myItem, "   ")
        If i = 0 Then Return ""
        Return Mid(myItem, i + 3)
    End Function

    ''' <summary>The part before the three spaces of a list item: its 氏名.</summary>
    Public Function GetName(ByVal myItem As String) As String
        Dim i As Integer = InStrRev(myItem, "   ")
        If i = 0 Then Return myItem
        Return Left(myItem, i - 1)
    End Function

    ''' <summary>
    ''' The purchasers, deleted-data rows left out, ordered by SEQ_購入者 for "0" and by フリガナ
    ''' otherwise.
    ''' </summary>
    Public Function GetKounyuSQL(ByVal myOrder As String) As String
        Dim myStr As String
        myStr = ""
        myStr = myStr & "SELECT "
        myStr = myStr & "t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名, t_購入者一覧.所在地, "
        myStr = myStr & "t_購入者一覧.電話番号, t_購入者一覧.所属農林漁協等組合名, t_購入者一覧.フリガナ "
        myStr = myStr & "FROM t_購入者一覧 "
        myStr = myStr & "WHERE (((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
        If myOrder = "0" Then
            myStr = myStr & "ORDER BY t_購入者一覧.SEQ_購入者"
        Else
            myStr = myStr & "ORDER BY t_購入者一覧.フリガナ"
        End If
        Return myStr & ";"
    End Function

    Public Class VBStrings
        ''' <summary>
        ''' Counts Shift_JIS bytes: a full-width character is 2 and ASCII is 1, so "A重油" gives 5.
        ''' </summary>
        Public Shared Function LenB(ByVal stTarget As String) As Integer
            Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
        End Function
    End Class

End Module
