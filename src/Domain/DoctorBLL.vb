Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain
    Public Class DoctorBLL
        ''' <summary>
        ''' Fill wraps this select as a subquery, so criteria fields and orderBy refer to its
        ''' columns DoCode, DocName and Active, and an empty orderBy leaves the rows unordered.
        ''' </summary>
        Public Function RetrieveAsDt(ByVal criteria As Criteria, ByVal orderBy As String) As DataTable
            Return Fill("SELECT DoCode, DocName, Active FROM Doctor", criteria, orderBy)
        End Function

        ' The doctors who work in hospital mhCode.
        Public Function GetMultiHospitalDoctors(ByVal criteria As Criteria, ByVal mhCode As String) As DataTable
            ' mhCode is bound as @p0 inside the subquery, while Criteria names its parameters @c0
            ' and up, so the two sets never clash.
            Return Fill("SELECT d.DoCode, d.DocName, d.Active FROM Doctor d JOIN DoctorHospital dh ON dh.DoCode = d.DoCode " &
                        "WHERE dh.MH_Code = @p0", criteria, "", mhCode)
        End Function
    End Class
End Namespace
