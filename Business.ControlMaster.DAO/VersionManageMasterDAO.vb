' Reads and updates rows of the version management table T0VER01, keyed by object ID and object
' type, through one shared instance. Both finds run the same parameterized SELECT, bind the key,
' read only the first row and map its columns into a Version. A missing row raises
' EntityNotFoundException after the key is logged. The update binds the three new values and then
' the key, and runs on the given transaction's connection. An OleDbException from any call is
' logged with the SQL and the arguments, then rethrown as a DAOException that wraps it.
Imports System.Data
Imports System.Text
Imports System.Data.OleDb

Imports Business.ControlMaster.TO
Imports DAOException = DAO.DAOException
Imports EntityNotFoundException = DAO.EntityNotFoundException
Imports Util.Logger.LogUtil
Imports Util.Resource

Public Class VersionManageMasterDAO
    Implements IVersionManageMasterDAO

    ''' <summary>
    ''' Created once when the class is first used; with the private constructor, this is the only
    ''' instance GetInstance can return.
    ''' </summary>
    Private Shared singleton As VersionManageMasterDAO = New VersionManageMasterDAO


    Public Shared Function GetInstance() As VersionManageMasterDAO
        Return singleton
    End Function


    ''' <summary>
    ''' Private, so callers must go through GetInstance and share the single instance.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' １件のバージョン管理マスタレコードを返す。
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="objectID">オブジェクトＩＤ</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョンＴＯ</returns>
    Public Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal objectID As String, ByVal objectType As String) As Version _
    Implements IVersionManageMasterDAO.FindByPrimaryKey

        Dim sql As String = CreateFindByPrimaryKeySql()

        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            SetSelectParameters(command, objectID, objectType)
            ' SingleResult asks for one result set only; only the first row is read, so any
            ' further rows with the same key are ignored.
            Using reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If reader.Read() Then
                    Dim result As New Version
                    ' Object ID and type are copied from the arguments, not from the row, unlike
                    ' AssembleVersion, which FindByPrimaryKeyForUpdate uses.
                    result.SetObjectID(objectID)
                    result.SetObjectType(objectType)
                    result.SetVersionNo(Global.DAO.DBUtil.ToStr(reader("DB_VER_BAN")))
                    result.SetVersionDate(Global.DAO.DBUtil.ToStr(reader("DB_VER_YMD")))
                    result.SetDataDate(Global.DAO.DBUtil.ToStr(reader("DB_DAT_YMD")))
                    reader.Close()
                    Return result
                Else
                    reader.Close()
                    ' No row matched the key; the message text comes from resource "EKD010", and
                    ' the Catch below logs the ID and type before rethrowing.
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD010").GetMessage())
                End If
            End Using
        Catch e As EntityNotFoundException
            WriteLog(e, "オブジェクトID:" & objectID & ", オブジェクト区分:" & objectType)
            Throw e
        Catch e As OleDbException
            WriteLog(e, sql, New String() {objectID, objectType})
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
        End Try
    End Function

    ''' <summary>
    ''' 1件のバージョン管理マスタレコードを返す。(排他制御有り)
    ''' </summary>
    ''' <param name="tx">コネクションオブジェクト</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョンオブジェクト</returns>
    Public Function FindByPrimaryKeyForUpdate(ByRef tx As IDbTransaction, ByVal objectID As String, ByVal objectType As String) As Version _
    Implements IVersionManageMasterDAO.FindByPrimaryKeyForUpdate

        Dim sql As String = CreateFindByPrimaryKeySql()

        Try
            ' The command is created on the transaction's connection and enlisted in the
            ' transaction, so the read runs inside the caller's unit of work.
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            SetSelectParameters(command, objectID, objectType)
            Using reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If reader.Read() Then
                    Dim Version As Version = AssembleVersion(reader)
                    reader.Close()
                    Return Version

                Else
                    reader.Close()
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD010").GetMessage())
                End If
            End Using
        Catch e As EntityNotFoundException
            WriteLog(e, "オブジェクトID:" & objectID & ", オブジェクト区分:" & objectType)
            Throw e

        Catch e As OleDbException
            WriteLog(e, sql, New String() {objectID, objectType})
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
        End Try
    End Function

    ''' <summary>
    ''' バージョン管理マスタをアップデートする
    ''' </summary>
    ''' <param name="tx">トランザクションオブジェクト</param>
    ''' <param name="version">バージョンオブジェクト</param>
    Public Sub UpdateVersionManage(ByRef tx As IDbTransaction, ByVal version As Version) Implements IVersionManageMasterDAO.UpdateVersionManage

        Dim sql As String = CreateUpdateVersionManageSql

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            SetUpdateParameters(command, version)
            ' The affected-row count is discarded, so if no row matches the key nothing changes
            ' and no error is raised.
            command.ExecuteNonQuery()
        Catch e As OleDbException
            WriteLog(e, sql, version)
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both finds; the two placeholders take object ID first, then object type, in the
    ''' order SetSelectParameters adds them.
    ''' </summary>
    Private Function CreateFindByPrimaryKeySql() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T0VER01 ")
        sql.Append("WHERE DB_OBJ_IDX = ? ")
        sql.Append("AND DB_OBJ_KBN = ? ")

        Return sql.ToString()
    End Function

    ''' <summary>
    ''' Placeholder order is version number, version date, data date, then the key columns, and
    ''' SetUpdateParameters must add values in exactly this order.
    ''' </summary>
    Private Function CreateUpdateVersionManageSql() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append("UPDATE T0VER01 ")
        sql.Append("SET DB_VER_BAN = ?, DB_VER_YMD = ?, DB_DAT_YMD = ? ")
        sql.Append("WHERE DB_OBJ_IDX = ? AND DB_OBJ_KBN = ?")

        Return sql.ToString()
    End Function

    ''' <summary>
    ''' OleDb binds ? placeholders by position, not by parameter name, so the order of the Add calls
    ''' (ID, then type) decides which WHERE condition each value meets.
    ''' </summary>
    Private Sub SetSelectParameters(ByRef command As IDbCommand, ByVal objectID As String, ByVal objectType As String)
        command.Parameters.Add(New OleDbParameter("DB_OBJ_IDX", objectID))
        command.Parameters.Add(New OleDbParameter("OD_OBJ_KBN", objectType))
    End Sub

    Private Sub SetUpdateParameters(ByRef command As IDbCommand, ByVal version As Version)

        ' The three value columns pass through DBUtil.ToObj before binding, while the two key
        ' fields are bound as they are.
        command.Parameters.Add(New OleDbParameter("DB_VER_BAN", Global.DAO.DBUtil.ToObj(version.GetVersionNo)))
        command.Parameters.Add(New OleDbParameter("DB_VER_YMD", Global.DAO.DBUtil.ToObj(version.GetVersionDate)))
        command.Parameters.Add(New OleDbParameter("DB_DAT_YMD", Global.DAO.DBUtil.ToObj(version.GetDataDate)))
        command.Parameters.Add(New OleDbParameter("DB_OBJ_IDX", version.GetObjectID))
        command.Parameters.Add(New OleDbParameter("DB_OBJ_KBN", version.GetObjectType))

    End Sub


    ''' <summary>
    ''' Fills every field from the current row, key columns included; the key columns are converted
    ''' with CStr while the value columns go through DBUtil.ToStr.
    ''' </summary>
    Private Function AssembleVersion(ByRef dataReader As IDataReader) As Version
        Dim result As New Version
        result.SetObjectID(CStr(dataReader("DB_OBJ_IDX")))
        result.SetObjectType(CStr(dataReader("DB_OBJ_KBN")))
        result.SetVersionNo(Global.DAO.DBUtil.ToStr(dataReader("DB_VER_BAN")))
        result.SetVersionDate(Global.DAO.DBUtil.ToStr(dataReader("DB_VER_YMD")))
        result.SetDataDate(Global.DAO.DBUtil.ToStr(dataReader("DB_DAT_YMD")))

        Return result

    End Function

End Class
