Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' Holds one row of the Hospital table, its code and its CentralHospital flag.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalCode As String
        Public Property CentralHospital As Boolean
    End Class

    ' The installation's hospital settings.
    Public Class HospitalBLL
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim list As New List(Of HospitalDto)
            ' An empty Criteria adds no WHERE, so every Hospital row comes back, in no set order.
            For Each row As DataRow In Fill("SELECT HospitalCode, CentralHospital FROM Hospital", criteria, "").Rows
                ' CentralHospital goes through CBool, so a stored 1/0 or True/False both become a
                ' Boolean.
                list.Add(New HospitalDto With {.HospitalCode = row("HospitalCode"), .CentralHospital = CBool(row("CentralHospital"))})
            Next
            Return list
        End Function
    End Class

    ' The hospitals of the group.
    Public Class MultiHospitalBLL
        Public Function RetrieveAsDt(ByVal criteria As Criteria) As DataTable
            ' No order is passed, so callers get the rows as the database returns them.
            Return Fill("SELECT MH_Code, MultiHospitalName, Active FROM MultiHospital", criteria, "")
        End Function
    End Class
End Namespace
