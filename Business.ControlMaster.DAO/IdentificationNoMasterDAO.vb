' Loads the whole identification-number master table T0SKB01 as a list of IdentificationNo
' objects. GetInstance returns the single instance typed as IIdentificationNoMasterDAO.
' FindAllIdentificationNo executes the fixed query from CreateFindAllIdentificationNoSql and fills
' each object column by column in AssembleIdentificationNo. An OleDbException is logged with the
' SQL and wrapped in a DAOException.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.ControlMaster.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


''' <summary>
''' 識別番号マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class IdentificationNoMasterDAO
    Implements IIdentificationNoMasterDAO

    ''' <summary>シングルトンパターン用インスタンス</summary>
    Private Shared singleton As IdentificationNoMasterDAO

    ''' <summary>
    ''' The single instance is created once in the shared constructor. The private constructor
    ''' prevents any other instance.
    ''' </summary>
    Shared Sub New()
        singleton = New IdentificationNoMasterDAO
    End Sub

    ''' <summary>
    ''' インスタンス取得メソッド
    ''' </summary>
    ''' <returns>シングルトンパターンのインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As IIdentificationNoMasterDAO

        Return singleton

    End Function


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()

    End Sub


    ''' <summary>
    ''' 識別番号マスタを全件検索する
    ''' </summary>
    ''' <param name="con">データベースコネクション</param>
    ''' <returns>識別番号TOのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindAllIdentificationNo(ByRef con As IDbConnection) As IList Implements IIdentificationNoMasterDAO.FindAllIdentificationNo

        Dim sql As String = CreateFindAllIdentificationNoSql()
        Dim identificationNo As IdentificationNo = Nothing

        Try
            ' The command is disposed when its Using block ends; the caller's connection is left
            ' open.
            Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                ' The list is created before the reader is opened and returned after the reader's
                ' Using block has closed it. An empty table returns an empty list.
                Dim list As IList = New ArrayList
                Using dataReader As IDataReader = command.ExecuteReader()

                    While dataReader.Read()
                        identificationNo = AssembleIdentificationNo(dataReader)
                        list.Add(identificationNo)
                    End While
                    dataReader.Close()
                End Using

                Return list
            End Using
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function

    ''' <summary>
    ''' 識別番号マスタ検索SQL生成メソッド
    ''' </summary>
    ''' <returns>識別番号マスタ検索SQL</returns>
    ''' <remarks></remarks>
    Private Function CreateFindAllIdentificationNoSql() As String

        Dim builder As New StringBuilder
        ' Ordering by DB_YSK_BAN and then DB_TKYEND_YMM groups rows by that number, with end
        ' months ascending within each group.
        builder.Append("SELECT * FROM T0SKB01 ORDER BY DB_YSK_BAN, DB_TKYEND_YMM")

        Return builder.ToString

    End Function

    ''' <summary>
    ''' 識別番号TOオブジェクトの生成を行う
    ''' </summary>
    ''' <param name="dataReader">検索行</param>
    ''' <returns>識別番号オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleIdentificationNo(ByVal dataReader As IDataReader) As IdentificationNo

        ' Each setter receives one column, read by name, so a column rename in T0SKB01 breaks only
        ' the matching line.
        Dim identificationNo As New IdentificationNo
        identificationNo.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
        identificationNo.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        identificationNo.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        identificationNo.SetNo(DBUtil.ToStr(dataReader("DB_SKB_BAN")))
        identificationNo.SetStyleName(DBUtil.ToStr(dataReader("DB_YSKNAM1XX_KNJ")))
        identificationNo.SetStyleFullName(DBUtil.ToStr(dataReader("DB_YSKNAM2XX_KNJ")))
        ' These two columns go through DBUtil.NoToStr, while the other columns use DBUtil.ToStr.
        ' Any change to these columns should keep that helper.
        identificationNo.SetStyleSubName(DBUtil.NoToStr(dataReader("DB_YSKNAM3XX_KNJ")))
        identificationNo.SetStyleSubName2(DBUtil.NoToStr(dataReader("DB_YSKNAM3_1XX_KNJ")))

        Return identificationNo

    End Function

End Class
