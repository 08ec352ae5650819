Imports System.Data.SqlClient

''' <summary>
''' A single DAO engine shared by the whole program.
''' </summary>
Module UpgradeSupport
	'メモ : 警告メッセージを解決するには、Visual Basic のプロジェクト プロパティに
	'     新しい型名 "DAODBEngine_definst" を追加します。
	Public DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngine()
End Module
