Imports Cylaza.Sysatro.CAS.Core

Namespace Cylaza.Sysatro.CAS.Domain
    Public Class PortalUserBLL
        ' The patients linked to the portal user, with the link's PPN_ACTIVE (1/0).
        Public Function GetLinkedPatients(ByVal portalUserCode As Long) As DataTable
            Return Fill("SELECT p.PT_NO, p.PatientName, l.PPN_ACTIVE FROM PortalPatient l JOIN Patient p ON p.PT_NO = l.PT_NO " &
                        "WHERE l.PortalUserCode = @p0", New Criteria, "", portalUserCode)
        End Function

        ' The consultations held in hospital mhCode, newest first, of patient ptNo or, for "A", of every patient
        ' linked and active for the portal user.
        Public Function GetTreatmentData(ByVal ptNo As String, ByVal mhCode As String, ByVal portalUserCode As String, ByVal hospitalCode As String) As DataTable
            Return Fill("SELECT c.VISITSLNO, c.OPN_KEY, c.PATIENTNO, p.PatientName AS PTC_PTNAME, c.DOCODE, d.DocName AS DOC_NAME, " &
                        "c.VISITDATE, c.OPC_MHCODE, h.MultiHospitalName AS MHC_DESC FROM Consultation c " &
                        "JOIN Patient p ON p.PT_NO = c.PATIENTNO JOIN Doctor d ON d.DoCode = c.DOCODE " &
                        "JOIN MultiHospital h ON h.MH_Code = c.OPC_MHCODE WHERE c.OPC_MHCODE = @p0 AND (c.PATIENTNO = @p1 " &
                        "OR @p1 = 'A' AND c.PATIENTNO IN (SELECT PT_NO FROM PortalPatient WHERE PortalUserCode = @p2 AND PPN_ACTIVE = 1))",
                        New Criteria, "VISITDATE DESC", mhCode, ptNo, portalUserCode)
        End Function
    End Class
End Namespace
