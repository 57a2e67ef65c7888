' Stand-in for the portal's sign-in (~/PP/Login.aspx), which is not part of this project: it checks nothing.
' Login.aspx?user=PORTAL_USER_CODE&patient=PATIENT_NO&hocode=HOSPITAL_CODE puts the three into the session and
' sends the browser to Treatmentview.aspx; without user it answers a form that asks for them.
Imports System.Web
Imports System.Web.UI

Namespace ASP
    Public Class pp_login_aspx
        Inherits Page
        Implements System.Web.SessionState.IRequiresSessionState

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If String.IsNullOrEmpty(Request.QueryString("user")) Then
                Response.Write("<html><body><form method=""get"">User <input name=""user""/> Patient <input name=""patient""/> " &
                               "Hospital <input name=""hocode""/> <input type=""submit"" value=""Sign in""/></form></body></html>")
                Response.End()
            End If
            Session("PortalUserCode") = Request.QueryString("user")
            Session("PortalPatient") = If(Request.QueryString("patient"), "")
            Session("HoCode") = If(Request.QueryString("hocode"), "")
            Response.Redirect("Treatmentview.aspx")
        End Sub
    End Class
End Namespace
