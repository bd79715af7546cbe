Imports System.Configuration
Imports System.Data.OleDb
Imports Business.Ledger.MOffice.TO
Imports DAO
Imports Util.Logger
Imports Util.Resource

Namespace Ledger.MOffice

	''' <summary>
	''' 事業所台帳クラス
	''' </summary>
	''' <remarks>
	''' ログイン事業所は、設定ファイルの appSettings の "LoginOfficeNo" が事業所番号で指す事業所（表 T2JGY01）。
	''' </remarks>
	Public Class OfficeLedger

		''' <summary>ログイン事業所の事業所番号を持つ設定のキー</summary>
		Private Const LoginOfficeNoKey As String = "LoginOfficeNo"

		''' <summary>
		''' Created once when the type is initialised; because the constructor is private,
		''' GetInstance hands out only this object.
		''' </summary>
		Private Shared ReadOnly singleton As New OfficeLedger()

		Private Sub New()
		End Sub

		''' <summary>
		''' 唯一のインスタンスを取得する
		''' </summary>
		Public Shared Function GetInstance() As OfficeLedger
			Return singleton
		End Function

		''' <summary>
		''' ログイン事業所を取得する
		''' </summary>
		''' <returns>ログイン事業所（設定が無いとき、または台帳に無いときは Nothing）</returns>
		Public Function GetLoginOffice() As Office
			' A missing or empty setting returns Nothing before any connection is opened.
			Dim officeNo As String = ConfigurationManager.AppSettings(LoginOfficeNoKey)
			If String.IsNullOrEmpty(officeNo) Then
				Return Nothing
			End If
			Dim sql As String = "SELECT DB_JGY_BAN, DB_JGYSYB_KBN FROM T2JGY01 WHERE DB_JGY_BAN = ?"
			' The connection is opened here and closed in Finally, so it is released on the
			' return, on the wrapped throw and on any other exception.
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
			Try
				Dim command As IDbCommand = con.CreateCommand()
				command.CommandText = sql
				command.Parameters.Add(New OleDbParameter("DB_JGY_BAN", officeNo))
				Dim reader As IDataReader = command.ExecuteReader()
				Dim office As Office = Nothing
				' Only the first matching row is used; with no row, office stays Nothing.
				If reader.Read() Then
					office = New Office(DBUtil.ToStr(reader("DB_JGY_BAN")), DBUtil.ToStr(reader("DB_JGYSYB_KBN")))
				End If
				reader.Close()
				command.Dispose()
				Return office
			Catch ex As OleDbException
				LogUtil.WriteLog(ex, sql, officeNo)
				' The OleDb error is logged with the SQL and office number, then rethrown as a
				' DAOException that carries it as the inner exception.
				Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
			Finally
				con.Close()
			End Try
		End Function

	End Class

End Namespace
