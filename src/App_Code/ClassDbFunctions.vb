Imports System.Configuration
Imports Npgsql

''' <summary>
''' The data-access helper of the business layer: runs SQL on the hospital database (connection string "HIS" in
''' web.config). Values go in as parameters @p0, @p1, ... in the order given.
''' </summary>
Public Class ClassDbFunctions

    Private _connection As NpgsqlConnection
    Private _transaction As NpgsqlTransaction

    Public Shared Function ConnectionString() As String
        ' Out of a web host (the tests) System.Web takes ConfigurationManager over; the AppDomain's config file still has the setting.
        Return If(ConfigurationManager.ConnectionStrings("HIS"), ConfigurationManager.OpenMappedExeConfiguration(New ExeConfigurationFileMap With {
            .ExeConfigFilename = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile}, ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings("HIS")).ConnectionString
    End Function

    ''' <summary>Runs the given work in one transaction: every call on this instance inside it joins it.</summary>
    Public Sub InTransaction(ByVal work As Action)
        _connection = New NpgsqlConnection(ConnectionString())
        _connection.Open()
        _transaction = _connection.BeginTransaction()
        Try
            work()
            _transaction.Commit()
        Catch
            _transaction.Rollback()
            Throw
        Finally
            _connection.Dispose()
            _connection = Nothing
            _transaction = Nothing
        End Try
    End Sub

    Private Function Run(Of T)(ByVal sql As String, ByVal values() As Object, ByVal use As Func(Of NpgsqlCommand, T)) As T
        Dim connection As NpgsqlConnection = _connection
        If connection Is Nothing Then
            connection = New NpgsqlConnection(ConnectionString())
            connection.Open()
        End If
        Try
            Using command As New NpgsqlCommand(sql, connection, _transaction)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                Return use(command)
            End Using
        Finally
            If _connection Is Nothing Then connection.Dispose()
        End Try
    End Function

    Public Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return Run(sql, values, Function(command)
                                    Dim table As New DataTable
                                    Using reader = command.ExecuteReader()
                                        table.Load(reader)
                                    End Using
                                    Return table
                                End Function)
    End Function

    ''' <summary>The first column of the first row, or Nothing when there is no row.</summary>
    Public Function ExecuteScalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Run(sql, values, Function(command)
                                    Dim value = command.ExecuteScalar()
                                    Return If(IsDBNull(value), Nothing, value)
                                End Function)
    End Function

    Public Function ExecuteNonQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Run(sql, values, Function(command) command.ExecuteNonQuery())
    End Function

End Class
