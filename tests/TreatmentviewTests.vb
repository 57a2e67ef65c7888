Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

' One test a job of ~/PP/Treatmentview.aspx (../shared/NOTES.md), then the rules the jobs rest on, all through the
' started site. The tests share one site; a test that changes its data puts it back.
Public Class TreatmentviewTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' xUnit creates the Site once for the class, hands it to each test instance, and disposes it
    ''' after the last test.
    ''' </summary>
    Private ReadOnly _site As Site

    Public Sub New(ByVal site As Site)
        _site = site
    End Sub

    ''' <summary>
    ''' A new Browser per call gives each sign-in fresh cookies and a fresh session.
    ''' </summary>
    Private Function SignedIn(ByVal user As String) As Browser
        Dim browser As New Browser(_site)
        browser.SignIn(user)
        Return browser
    End Function

    <Fact>
    Public Sub Job1_OpenShowsTheListsAndTheCards()
        Dim browser As Browser = SignedIn("1")
        Assert.Equal({"H1", "H2", "H3"}, browser.Options("cmbHospital"))
        ' H1 is chosen because every sign-in passes hocode=H1.
        Assert.Equal("H1", browser.Selected("cmbHospital"))
        ' The inactive link (PT00000003) is left out of the list and of the cards.
        Assert.Equal({"All", "PT00000001", "PT00000002", "PT00000004"}, browser.Options("cmbPatient"))
        ' In the non-central default the doctors are those of the listed consultations, D1 and D2,
        ' after the "0" entry. D3 works at H1 but has none.
        Assert.Equal({"0", "D1", "D2"}, browser.Options("cmbDoctor"))
        ' Visit 2 is later than visit 1, so it comes first. Visit 3 is at H2, and visit 4 belongs
        ' to the inactive link.
        Assert.Equal({"2", "1"}, browser.Hidden("hidvisitslno"))
        ' Main Hospital is the name the page shows for H1.
        Assert.Contains("Doctor Dr. Ravi Kumar Patient ID PT00000002 Patient Name Mary Varghese Visit Date 20/11/2026 Hospital Main Hospital", browser.Text())
        ' With cards present, divNoData is not rendered at all.
        Assert.Null(browser.Div("divNoData"))
    End Sub

    <Fact>
    Public Sub Job2_APatientShowsOnlyTheirConsultations()
        Dim browser As Browser = SignedIn("1")
        browser.Choose("cmbPatient", "PT00000001")
        ' Of that patient, only visit 1 is at H1. The doctor list narrows to its doctor.
        Assert.Equal({"1"}, browser.Hidden("hidvisitslno"))
        Assert.Equal({"0", "D1"}, browser.Options("cmbDoctor"))
    End Sub

    <Fact>
    Public Sub Job3_ADoctorShowsOnlyTheirConsultations_NoneGivesTheMessage()
        Dim browser As Browser = SignedIn("1")
        browser.Choose("cmbDoctor", "D2")
        Assert.Equal({"2"}, browser.Hidden("hidvisitslno"))
        ' PT00000004 has no consultation, so the doctor choice survives the change and the message
        ' replaces the cards.
        browser.Choose("cmbPatient", "PT00000004")
        Assert.Equal("D2", browser.Selected("cmbDoctor"))
        Assert.Empty(browser.Hidden("hidvisitslno"))
        Assert.Equal("No consultation found !", browser.Div("divNoData"))
    End Sub

    <Fact>
    Public Sub Job4_AHospitalOfACentralInstallationShowsItsDoctorsAndCards()
        ' Marks every Hospital row central. Finally sets it back even if an assertion fails.
        _site.Sql("UPDATE Hospital SET CentralHospital = 1;")
        Try
            ' The first load already lists the doctors who work in the installation's hospital.
            Assert.Equal({"0", "D1", "D2", "D3"}, SignedIn("2").Options("cmbDoctor"))
            Dim browser As Browser = SignedIn("1")
            browser.Choose("cmbHospital", "H2")
            ' H2 holds only visit 3, given by D2.
            Assert.Equal({"3"}, browser.Hidden("hidvisitslno"))
            Assert.Equal({"0", "D2"}, browser.Options("cmbDoctor"))
            Assert.Contains("Hospital City Clinic", browser.Text())
            ' With no consultation there, the list holds the doctors who work in that hospital.
            browser.Choose("cmbHospital", "H3")
            ' H3 has no consultation, so D4 can only come from DoctorHospital.
            Assert.Equal({"0", "D4"}, browser.Options("cmbDoctor"))
            Assert.Equal("No consultation found !", browser.Div("divNoData"))
        Finally
            _site.Sql("UPDATE Hospital SET CentralHospital = 0;")
        End Try
    End Sub

    <Fact>
    Public Sub Job5_AUserWithNoLinkedPatientIsToldSo()
        Dim browser As Browser = SignedIn("2")
        ' User 2 has no PortalPatient row.
        Assert.Equal("Patient ID Not Linked", browser.Div("divMessage"))
        Assert.Contains("ShowMessage();", browser.Page)
        ' For a user with links the message div is still rendered, only empty.
        Assert.Equal("", SignedIn("1").Div("divMessage"))
    End Sub

    <Fact>
    Public Sub Job6_WithoutASessionThePageSendsToTheSignIn()
        ' No cookie and no redirect following, so the test sees the 302 itself.
        Dim response As HttpResponseMessage = New Browser(_site, False).Open("/PP/Treatmentview.aspx")
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.EndsWith("/PP/Login.aspx", response.Headers.Location.ToString())
    End Sub

    <Fact>
    Public Sub Job7_EachCardHoldsWhatItsViewButtonShows()
        Dim browser As Browser = SignedIn("1")
        ' ViewTreatment runs in the browser, so the test checks the script, the button's handler,
        ' and the hidden fields each card carries for it.
        Assert.Contains("function ViewTreatment(btn)", browser.Page)
        Assert.Contains("onclick=""ViewTreatment(this);""", browser.Page)
        Assert.Equal({"PT00000002", "PT00000001"}, browser.Hidden("hidPtno"))
        Assert.Equal({"OP-2", "OP-1"}, browser.Hidden("hidOpnKey"))
        Assert.Equal({"D2", "D1"}, browser.Hidden("hiddocode"))
        Assert.Equal({"Mary Varghese", "John Varghese"}, browser.Hidden("hidptname"))
        ' Dates appear as day/month/year.
        Assert.Equal({"20/11/2026", "02/11/2026"}, browser.Hidden("hidVisitDate"))
    End Sub

    <Fact>
    Public Sub Job8_ALoadFailureIsShownAndLogged()
        ' Renaming the table makes the consultation query fail on load. Finally renames it back.
        _site.Sql("ALTER TABLE Consultation RENAME TO ConsultationMoved;")
        Try
            Assert.Equal("Error occured, Try again later.", SignedIn("1").Div("divNoData"))
            Dim log As String = File.ReadAllText(Path.Combine(_site.Folder, "App_Data", "ErrorLog.txt"))
            ' The log is read from this Site's own App_Data.
            Assert.Contains("Method : FillRepeater", log)
            Assert.Contains("no such table: Consultation", log)
        Finally
            _site.Sql("ALTER TABLE ConsultationMoved RENAME TO Consultation;")
        End Try
    End Sub

    <Fact>
    Public Sub TheHospitalListIsHiddenOnlyWithOneActiveHospital()
        ' With three active hospitals, divHospital's tag carries no display:none.
        Assert.DoesNotContain("display:none", Regex.Match(SignedIn("1").Page, "<div id=""divHospital""[^>]*>").Value)
        ' Deactivating every hospital but H1 leaves one option. Finally reactivates all of them.
        _site.Sql("UPDATE MultiHospital SET Active = 'N' WHERE MH_Code <> 'H1';")
        Try
            Dim browser As Browser = SignedIn("1")
            Assert.Equal({"H1"}, browser.Options("cmbHospital"))
            Assert.Contains("display:none", Regex.Match(browser.Page, "<div id=""divHospital""[^>]*>").Value)
        Finally
            _site.Sql("UPDATE MultiHospital SET Active = 'Y';")
        End Try
    End Sub
End Class
