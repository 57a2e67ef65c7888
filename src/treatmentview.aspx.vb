' Lists a portal user's consultation records, filtered by hospital, linked patient and doctor.
' Page_Load checks the portal session and records central-hospital mode in ViewState. On first
' load it fills the hospital, patient and doctor lists and then binds the repeater; on a postback
' it reruns a client script instead. FillRepeater fetches the treatment rows, narrows the doctor
' list to doctors found in those rows for the chosen hospital, then binds all rows or just the
' chosen doctor's. The drop-down handlers rerun this path, and a hospital change refills the
' doctor list first.
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class PP_Treatmentview
    Inherits System.Web.UI.Page
    Dim _genFun As GenFunction = New GenFunction
    ''' <summary>
    ''' Page-level criteria used only by Page_Load, which clears it before use; FillHospital and
    ''' FillDoctor declare their own local criteria.
    ''' </summary>
    Dim _Criteria As Criteria = New Criteria

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckPotalSession()

        _Criteria.Clear()
        Dim Hospital As HospitalBLL = New HospitalBLL()
        ' The first hospital row returned for empty criteria decides whether doctors come from the
        ' multi-hospital source.
        Dim hospDto As HospitalDto = Hospital.Retrieve(_Criteria)(0)
        If (hospDto.CentralHospital = True) Then
            ' Set before the first-load fill calls, so FillDoctor sees "Y" on the first load too.
            ViewState("_CentralHospital") = "Y"
        End If

        If IsPostBack = False Then
            FillHospital()
            FillPatient()
            FillDoctor()
            FillRepeater()
        Else
            _genFun.RunScript(Me, "SetDataTable();", False)
        End If

        Dim IsPortalPapointmentCreated As Boolean = False

        ' A patient value of exactly 10 characters counts as a portal-created appointment; with
        ' "All" selected, any list item of that length counts, and "All" itself, at 3 characters,
        ' never does.
        If cmbPatient.SelectedValue = "All" Then
            For i As Integer = 0 To cmbPatient.Items.Count - 1

                If cmbPatient.Items.Item(i).Value.Length = 10 Then
                    IsPortalPapointmentCreated = True
                End If
            Next
        Else
            If cmbPatient.SelectedValue.Length = 10 Then
                IsPortalPapointmentCreated = True
            End If
        End If

        ' The "not linked" message appears only when the session's portal patient is blank and no
        ' 10-character patient value was found.
        If Session("PortalPatient").ToString().Trim.Length = 0 And IsPortalPapointmentCreated = False Then
            divMessage.InnerText = "Patient ID Not Linked"
            _genFun.RunScript(Me, "ShowMessage();", True)
        End If

    End Sub

    Private Sub FillHospital()
        Dim HospitalBAL As HospitalBLL = New HospitalBLL()
        Dim hospBll As MultiHospitalBLL = New MultiHospitalBLL()
        Dim _Criteria As Criteria = New Criteria()

        ' Retrieved with empty criteria, before the Active filter is added; its hospital code
        ' becomes the default selection.
        Dim objHospDto As HospitalDto = HospitalBAL.Retrieve(_Criteria)(0)
        _Criteria.Add("Active", "=", "Y", "")
        cmbHospital.DataSource = hospBll.RetrieveAsDt(_Criteria)
        cmbHospital.DataTextField = "MultiHospitalName"
        cmbHospital.DataValueField = "MH_Code"
        cmbHospital.DataBind()
        cmbHospital.SelectedValue = objHospDto.HospitalCode


        ' The hospital selector is hidden when exactly one active hospital exists, since there is
        ' nothing to choose.
        If hospBll.RetrieveAsDt(_Criteria).Rows.Count = 1 Then
            divHospital.Style.Add("display", "none")
        Else
            divHospital.Style.Remove("display")
        End If

    End Sub

    Private Sub FillPatient()
        Try
            Dim Bll As PortalUserBLL = New PortalUserBLL
            Dim dtData As DataTable = Bll.GetLinkedPatients(CLng(Session("PortalUserCode")))

            ' Only active patient links are listed.
            Dim dr As DataRow() = dtData.Select("PPN_ACTIVE=1")
            If dr.Length > 0 Then
                cmbPatient.DataSource = dr.CopyToDataTable
                cmbPatient.DataTextField = "PatientName"
                cmbPatient.DataValueField = "PT_NO"
                cmbPatient.DataBind()

                ' "All" goes at index 0, which FillRepeater maps to "A". With no active linked
                ' rows the list stays empty.
                cmbPatient.Items.Insert(0, New ListItem("All", "All"))
                cmbPatient.SelectedIndex = 0
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' DoCode is a comma-separated list of quoted codes built by FillRepeater, for example
    ''' "'D1','D2'", placed inside an IN filter; an empty value binds every doctor from the chosen
    ''' source.
    ''' </summary>
    Private Sub FillDoctor(Optional ByVal DoCode As String = "")
        Try

            Dim Docbll As DoctorBLL = New DoctorBLL
            Dim _Criteria As Criteria = New Criteria()
            _Criteria.Clear()

            If ViewState("_CentralHospital") = "Y" Then


                ' Central mode takes doctors for the selected hospital; otherwise active doctors
                ' are used.
                Dim dtdocs As DataTable = Docbll.GetMultiHospitalDoctors(_Criteria, cmbHospital.SelectedValue)

                Dim sortExpression As String = "DocName ASC"
                If DoCode.Trim.Length > 0 Then
                    Dim dr As DataRow() = dtdocs.Select("[DoCode] IN (" & DoCode & ")", sortExpression)
                    ' When no doctor matches, an empty table is bound, so the list holds only
                    ' "All".
                    If dr.Count > 0 Then
                        cmbDoctor.DataSource = dr.CopyToDataTable
                    Else
                        cmbDoctor.DataSource = New DataTable
                    End If
                Else
                    cmbDoctor.DataSource = dtdocs
                End If

            Else

                _Criteria.Add("Active", "=", "Y", "")
                Dim dtdocs As DataTable = Docbll.RetrieveAsDt(_Criteria, "")
                Dim sortExpression As String = "DocName ASC"
                If DoCode.Trim.Length > 0 Then
                    Dim dr As DataRow() = dtdocs.Select("[DoCode] IN (" & DoCode & ")", sortExpression)
                    If dr.Count > 0 Then
                        cmbDoctor.DataSource = dr.CopyToDataTable
                    Else
                        cmbDoctor.DataSource = New DataTable
                    End If
                Else
                    cmbDoctor.DataSource = dtdocs
                End If


            End If


            cmbDoctor.DataTextField = "DocName"
            cmbDoctor.DataValueField = "DoCode"
            cmbDoctor.DataBind()
            ' "All" has value "0", which FillRepeater reads as no doctor filter.
            cmbDoctor.Items.Insert(0, New ListItem("All", "0"))
            cmbDoctor.SelectedIndex = 0

        Catch ex As Exception
            Dim _genFun As GenFunction = New GenFunction()
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Public Sub FillRepeater()
        Dim StrDoCodes As String = ""
        Try
            Dim PtNo As String = ""
            Dim MHCode As String = ""
            Dim DoCode As String = ""

            ' Index 0 is "All", sent as "A"; an empty patient list has index -1 and sends an empty
            ' value.
            If cmbPatient.SelectedIndex = 0 Then
                PtNo = "A"
            Else
                PtNo = cmbPatient.SelectedValue
            End If

            If cmbHospital.SelectedIndex >= 0 Then
                MHCode = cmbHospital.SelectedValue
            End If

            ' With no hospital selected, the session's HoCode is used instead.
            If MHCode.Trim.Length = 0 Then
                MHCode = CStr(Session("HoCode"))
            End If
            Dim Bll As PortalUserBLL = New PortalUserBLL
            Dim dtData As DataTable = Bll.GetTreatmentData(PtNo, MHCode, CStr(Session("PortalUserCode")), cmbHospital.SelectedValue)

            Dim view As New DataView(dtData)

            ' Distinct doctor and hospital pairs. Example: rows (D1,H1), (D1,H1), (D2,H2) become
            ' (D1,H1), (D2,H2).
            Dim dt As DataTable = view.ToTable(True, "DOCODE", "OPC_MHCODE")

            ' With no treatment rows, the doctor list is not refilled and keeps its previous
            ' items.
            If dt.Rows.Count > 0 Then

                ' Only doctors at the current hospital are kept: with MHCode H1 the example gives
                ' "'D1'". If none match, StrDoCodes stays empty and FillDoctor lists every doctor.
                For Each dr As DataRow In dt.Select("[OPC_MHCODE]='" & MHCode & "'")
                    StrDoCodes = StrDoCodes & "'" & dr("DOCODE") & "',"
                Next

                StrDoCodes = StrDoCodes.TrimEnd(","c)
                ' FillDoctor rebinds the list and selects "All", so the previous doctor choice is
                ' saved and put back when it is still in the list.
                Dim selValue As String = cmbDoctor.SelectedValue
                FillDoctor(StrDoCodes)
                If cmbDoctor.Items.FindByValue(selValue) IsNot Nothing Then cmbDoctor.SelectedValue = selValue

            End If

            DoCode = cmbDoctor.SelectedValue
            Dim DrResult() As DataRow
            divNoData.Visible = False
            divNoData.InnerText = "No consultation found !"


            ' If the data call returns Nothing, the repeater is not rebound and keeps its earlier
            ' content.
            If Not IsNothing(dtData) Then

                If dtData.Rows.Count > 0 Then
                    ' "0" is the "All" doctor item, so every fetched row is shown.
                    If DoCode = "0" Then
                        rptList.DataSource = dtData
                        rptList.DataBind()
                    Else
                        ' Filters the fetched rows to the selected doctor; no match shows the
                        ' no-data message.
                        DrResult = dtData.Select("[DOCODE]='" & DoCode & "'")

                        If DrResult.Count > 0 Then
                            rptList.DataSource = DrResult.CopyToDataTable
                            rptList.DataBind()
                        Else
                            rptList.DataSource = New DataTable
                            rptList.DataBind()
                            divNoData.Visible = True
                        End If
                    End If
                Else
                    ' An empty result still rebinds, which clears earlier rows, and shows the
                    ' no-data message.
                    rptList.DataSource = dtData
                    rptList.DataBind()
                    divNoData.Visible = True
                End If
            End If

        Catch ex As Exception
            ' Any failure replaces the no-data text with an error message and logs the exception.
            divNoData.InnerText = "Error occured, Try again later."
            divNoData.Visible = True
            _genFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub

    Protected Sub cmbDoctor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' A doctor change only refilters; FillRepeater restores the chosen doctor if the refilled
        ' list still has it.
        FillRepeater()
    End Sub

    Protected Sub cmbHospital_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHospital.SelectedIndexChanged
        ' FillDoctor without codes resets the doctor to "All", so FillRepeater then narrows the
        ' list for the new hospital and shows all of its rows.
        FillDoctor()
        FillRepeater()
    End Sub

    Protected Sub cmbPatient_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPatient.SelectedIndexChanged
        ' A patient change refetches rows and rebuilds the doctor list for that patient.
        FillRepeater()
    End Sub
End Class
