Imports System.Data.Common
Imports System.Data.OracleClient
Imports System.Data.SqlClient
Imports MySqlConnector

Namespace Global.TCData

    ''' <summary>
    ''' Runs SQL against the database that LoginInfo names, through the provider of its type.
    ''' </summary>
    Public Class TCDataHelper

        Public Enum eDataBaseType
            Microsoft_SQL_Server_v2000 = 1
            Microsoft_SQL_Server_v2008 = 2
            Oracle = 3
            MySQL = 4
        End Enum

        Public Class eLoginInfo
            Public Server As String = ""
            Public Database As String = ""
            Public UserName As String = ""
            Public Password As String = ""
            Public UseTrustedConnection As Boolean
            Public DatabaseType As eDataBaseType = eDataBaseType.Microsoft_SQL_Server_v2000
        End Class

        Public LoginInfo As New eLoginInfo
        ''' <summary>Seconds each command may run; 0 waits without limit.</summary>
        Public CommandTimeOut As Integer = 30
        ''' <summary>The error of the last failed call, kept for the caller to show.</summary>
        Public LastDataError As Exception

        Private ReadOnly Property Factory() As DbProviderFactory
            Get
                Select Case LoginInfo.DatabaseType
                    Case eDataBaseType.Oracle
                        Return OracleClientFactory.Instance
                    Case eDataBaseType.MySQL
                        Return MySqlConnectorFactory.Instance
                    Case Else
                        Return SqlClientFactory.Instance
                End Select
            End Get
        End Property

        Public Function GetConnectionString() As String
            Dim csb As New DbConnectionStringBuilder
            With LoginInfo
                Select Case .DatabaseType
                    Case eDataBaseType.Oracle
                        csb("Data Source") = .Server
                    Case eDataBaseType.MySQL
                        csb("Server") = .Server
                        csb("Database") = .Database
                    Case Else
                        csb("Data Source") = .Server
                        csb("Initial Catalog") = .Database
                End Select
                If .UseTrustedConnection AndAlso .DatabaseType <> eDataBaseType.MySQL Then
                    csb("Integrated Security") = True
                Else
                    csb("User ID") = .UserName
                    csb("Password") = .Password
                End If
            End With
            Return csb.ConnectionString
        End Function

        Public Function TestConnection() As Boolean
            Try
                Using conn As DbConnection = Open(GetConnectionString())
                End Using
                Return True
            Catch ex As Exception
                LastDataError = ex
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Fills a DataSet from SQL. Values, where given, stand for {0}, {1}, … in the SQL and are
        ''' passed as parameters. An error is kept in LastDataError and thrown.
        ''' </summary>
        Public Function ExecuteDataset(ByVal ConnectionString As String, ByVal SQL As String, ByVal ParamArray Values() As Object) As DataSet
            Try
                Dim ds As New DataSet
                Using conn As DbConnection = Open(ConnectionString), cmd As DbCommand = CreateCommand(conn, SQL, Values)
                    Dim da As DbDataAdapter = Factory.CreateDataAdapter()
                    da.SelectCommand = cmd
                    da.Fill(ds)
                End Using
                Return ds
            Catch ex As Exception
                LastDataError = ex
                Throw
            End Try
        End Function

        ''' <summary>Runs SQL that returns no rows; False on error, with LastDataError set.</summary>
        Public Function ExecuteNonQuery(ByVal ConnectionString As String, ByVal SQL As String, ByVal ParamArray Values() As Object) As Boolean
            Try
                Using conn As DbConnection = Open(ConnectionString), cmd As DbCommand = CreateCommand(conn, SQL, Values)
                    cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                LastDataError = ex
                Return False
            End Try
        End Function

        Private Function Open(ByVal ConnectionString As String) As DbConnection
            Dim conn As DbConnection = Factory.CreateConnection()
            conn.ConnectionString = ConnectionString
            conn.Open()
            Return conn
        End Function

        Private Function CreateCommand(ByVal conn As DbConnection, ByVal SQL As String, ByVal Values() As Object) As DbCommand
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandTimeout = CommandTimeOut
            If Values.Length > 0 Then
                Dim names(Values.Length - 1) As Object
                Dim prefix As String = If(LoginInfo.DatabaseType = eDataBaseType.Oracle, ":", "@")
                For i As Integer = 0 To Values.Length - 1
                    Dim p As DbParameter = cmd.CreateParameter()
                    p.ParameterName = "p" & i
                    p.Value = If(Values(i), DBNull.Value)
                    cmd.Parameters.Add(p)
                    names(i) = prefix & p.ParameterName
                Next
                SQL = String.Format(SQL, names)
            End If
            cmd.CommandText = SQL
            Return cmd
        End Function
    End Class
End Namespace
