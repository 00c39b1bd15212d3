' Stand-in for the host library's project and data sources (ISH.XMLStructure): a project holds its
' data sources by name; a data source is a SQLite database opened through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace ISH.XMLStructure

    Public Class XMLProject
        Private ReadOnly m_DataSources As New Dictionary(Of String, ISHDataSource)(StringComparer.OrdinalIgnoreCase)

        Public Shared Property ActiveProject As XMLProject

        Public Sub AddDataSource(name As String, ds As ISHDataSource)
            m_DataSources(name) = ds
        End Sub

        Public Function GetDataSource(name As String) As ISHDataSource
            Dim ds As ISHDataSource = Nothing
            m_DataSources.TryGetValue(name, ds)
            Return ds
        End Function
    End Class

    Public Class ISHDataSource
        Public ReadOnly Property Connection As DbConnection

        Public Sub New(databaseFile As String)
            Connection = New SqliteConnection("Data Source=" & databaseFile)
            Connection.Open()
        End Sub

        Public Function RunQuery(sql As String) As DataTable
            Dim dt As New DataTable
            Using da As New SqliteDataAdapter(sql, CType(Connection, SqliteConnection))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>A command whose values are bound as @p0, @p1, ... in order.</summary>
        Friend Function CreateCommand(sql As String, ParamArray values() As Object) As DbCommand
            Dim cmd As DbCommand = Connection.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                Dim p As DbParameter = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = values(i)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function
    End Class

End Namespace
