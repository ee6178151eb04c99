' Stand-in for the application framework's connection manager: written from this program's callers
' only. The SQL Server data source is served by PostgreSQL through Npgsql.
Imports System.Configuration
Imports Npgsql

Namespace MicroFour.StrataFrame.Data

    Public Enum DataSourceTypeOptions
        SqlServer
    End Enum

    Public NotInheritable Class ConnectionManager
        Public Shared Property ApplicationKey As String
        Public Shared Property ApplicationDefaultTitle As String
        Public Shared Property ApplicationDefaultDescription As String

        Private Shared ReadOnly _Required As New List(Of String)
        Private Shared ReadOnly _Connections As New Dictionary(Of String, String)

        Public Shared Sub AddRequiredDataSourceItem(ByVal DataSourceKey As String, ByVal Title As String, _
                ByVal DataSourceType As DataSourceTypeOptions, ByVal Database As String, ByVal Description As String)
            _Required.Add(DataSourceKey)
        End Sub

        ''' <summary>
        ''' Gives each required data source its connection string from the program's settings: the
        ''' connection string named by ApplicationKey followed by the data source key.
        ''' </summary>
        Public Shared Sub SetConnections()
            For Each Key As String In _Required
                Dim Setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(ApplicationKey & Key)
                If Setting Is Nothing Then Throw New ConfigurationErrorsException("No connection string named " & ApplicationKey & Key)
                _Connections(Key) = Setting.ConnectionString
            Next
        End Sub

        ''' <summary>Opens a new connection to the data source of the given key.</summary>
        Friend Shared Function OpenConnection(ByVal DataSourceKey As String) As NpgsqlConnection
            Dim Connection As New NpgsqlConnection(_Connections(DataSourceKey))
            Connection.Open()
            Return Connection
        End Function
    End Class

End Namespace
