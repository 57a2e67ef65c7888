Imports System.Data.Common

Namespace Cylaza.Sysatro.CAS.Core
    ' The conditions of a query; the data classes turn them into a WHERE clause whose values are parameters.
    Public Class Criteria
        Private ReadOnly _conditions As New List(Of Object())

        Public Sub Clear()
            _conditions.Clear()
        End Sub

        ' An empty conjunction joins with AND.
        Public Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As Object, ByVal conjunction As String)
            _conditions.Add(New Object() {field, [operator], value, conjunction})
        End Sub

        ' The WHERE clause ("" when there is no condition); its values are added to the command as parameters.
        Friend Function ToWhere(ByVal command As DbCommand) As String
            Dim where As String = ""
            For i As Integer = 0 To _conditions.Count - 1
                Dim condition As Object() = _conditions(i)
                Dim parameter As DbParameter = command.CreateParameter()
                parameter.ParameterName = "@c" & i
                parameter.Value = condition(2)
                command.Parameters.Add(parameter)
                If i > 0 Then where &= " " & If(condition(3) = "", "AND", condition(3)) & " "
                where &= condition(0) & " " & condition(1) & " @c" & i
            Next
            Return If(where = "", "", " WHERE " & where)
        End Function
    End Class
End Namespace
