' Stand-in for MicroFour.StrataFrame.Data, part of a framework that can't be had here: only the
' members that the program calls. SQL Server can't be had either: the connection comes from the
' program's config file, through whichever ADO.NET provider it names (SQLite here).
Imports System.Configuration
Imports System.Text.RegularExpressions

Namespace MicroFour.StrataFrame.Data

    Public Enum DataSourceTypeOptions
        SQLConnection
    End Enum

    ''' <summary>
    ''' Holds the data sources that the program needs, by key, and their connections.
    ''' </summary>
    Public NotInheritable Class ConnectionManager
        Public Shared Property ApplicationKey As String
        Public Shared Property ApplicationDefaultTitle As String
        Public Shared Property ApplicationDefaultDescription As String

        Private Shared ReadOnly _DataSources As New Dictionary(Of String, DbConnection)

        ''' <summary>
        ''' Records a data source that the program needs; SetConnections gives it its connection.
        ''' </summary>
        Public Shared Sub AddRequiredDataSourceItem(ByVal key As String, ByVal title As String, ByVal type As DataSourceTypeOptions, ByVal database As String, ByVal description As String)
            _DataSources(key) = Nothing
        End Sub

        ''' <summary>
        ''' Gives each required data source its connection, from the connectionStrings entry of the
        ''' config file named after ApplicationKey.
        ''' </summary>
        Public Shared Sub SetConnections()
            Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(ApplicationKey)
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(setting.ProviderName)
            For Each key As String In _DataSources.Keys.ToList()
                Dim connection As DbConnection = factory.CreateConnection()
                connection.ConnectionString = setting.ConnectionString
                _DataSources(key) = connection
            Next
        End Sub

        ''' <summary>
        ''' Runs the command's text on the connection of the data source key, and loads the rows it
        ''' returns into the table.
        ''' </summary>
        Friend Shared Sub FillTable(ByVal key As String, ByVal command As DbCommand, ByVal table As DataTable)
            Dim connection As DbConnection = _DataSources(key)
            connection.Open()
            Try
                Using run As DbCommand = connection.CreateCommand()
                    run.CommandText = ToLimit(command.CommandText)
                    Using reader As DbDataReader = run.ExecuteReader()
                        table.Load(reader)
                    End Using
                End Using
            Finally
                connection.Close()
            End Try
        End Sub

        ''' <summary>
        ''' SQLite has no "Select Top N": the same query is run with "LIMIT N". A TOP that is not a
        ''' whole number is left as it is, for the database to refuse.
        ''' </summary>
        Private Shared Function ToLimit(ByVal sql As String) As String
            Dim top As Match = Regex.Match(sql, "^(\s*Select\s+)Top\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If Not top.Success Then Return sql
            Return top.Groups(1).Value & sql.Substring(top.Length) & " LIMIT " & top.Groups(2).Value
        End Function
    End Class

End Namespace
