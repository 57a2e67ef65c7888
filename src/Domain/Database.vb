Imports System.Configuration
Imports System.Data.Common
Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain
    ' Reads the portal database through the ADO.NET provider named beside the "Portal" connection string.
    Friend Module Database
        ' Fills a table from sql (values are its parameters @p0, @p1, ...), narrowed by criteria and ordered by orderBy.
        Friend Function Fill(ByVal sql As String, ByVal criteria As Criteria, ByVal orderBy As String, ByVal ParamArray values() As Object) As DataTable
            Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("Portal")
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(setting.ProviderName)
            Using connection As DbConnection = factory.CreateConnection()
                connection.ConnectionString = setting.ConnectionString
                Dim command As DbCommand = connection.CreateCommand()
                For i As Integer = 0 To values.Length - 1
                    Dim parameter As DbParameter = command.CreateParameter()
                    parameter.ParameterName = "@p" & i
                    parameter.Value = values(i)
                    command.Parameters.Add(parameter)
                Next
                command.CommandText = "SELECT * FROM (" & sql & ")" & criteria.ToWhere(command) &
                    If(orderBy.Trim() = "", "", " ORDER BY " & orderBy)
                Dim adapter As DbDataAdapter = factory.CreateDataAdapter()
                adapter.SelectCommand = command
                Dim table As New DataTable
                adapter.Fill(table)
                Return table
            End Using
        End Function
    End Module
End Namespace
