Imports System.Configuration
Imports System.Data.Common

''' <summary>
''' Opens the data file named by MDBFileName with the provider and the connection string (a {0}
''' for the file) of the MDB entry in App.config, and runs SQL on it. ErrorState is the ErrorNumber
''' of the last call.
''' </summary>
Public Class clsMDBControl

    Private pConnection As DbConnection
    Private pErrorState As Integer = ErrorNumber.nonError

    'データファイル名
    Public Property MDBFileName As String

    Public ReadOnly Property ErrorState() As Integer
        Get
            Return pErrorState
        End Get
    End Property

    Public Sub MDBConnect()
        Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("MDB")

        Try
            pConnection = DbProviderFactories.GetFactory(setting.ProviderName).CreateConnection()
            pConnection.ConnectionString = String.Format(setting.ConnectionString, MDBFileName)
            pConnection.Open()
            pErrorState = ErrorNumber.nonError
        Catch ex As Exception
            pErrorState = ErrorNumber.MDBOpenError
        End Try
    End Sub

    Public Sub MDBDisConnect()
        If pConnection IsNot Nothing Then
            pConnection.Dispose()
            pConnection = Nothing
        End If
    End Sub

    'SQL文（更新系）の実行
    Public Sub MDBExecute(ByVal SQL As String)
        Try
            Using command As DbCommand = pConnection.CreateCommand()
                command.CommandText = SQL
                command.ExecuteNonQuery()
            End Using
            pErrorState = ErrorNumber.nonError
        Catch ex As Exception
            pErrorState = ErrorNumber.MDBRecordUpdateError
        End Try
    End Sub

    'SQL文（取得系）の実行。結果を呼び出し元の DataTable に読み込む
    Public Sub MDBExecute(ByVal SQL As String, ByVal Result As DataTable)
        Try
            Using command As DbCommand = pConnection.CreateCommand()
                command.CommandText = SQL
                Using reader As DbDataReader = command.ExecuteReader()
                    Result.Load(reader)
                End Using
            End Using
            pErrorState = ErrorNumber.nonError
        Catch ex As Exception
            pErrorState = ErrorNumber.MDBRecordGetError
        End Try
    End Sub

End Class
