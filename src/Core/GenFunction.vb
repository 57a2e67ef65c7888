Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction
        ' Without a portal session the browser goes to the portal's sign-in.
        Public Sub CheckPotalSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("PortalUserCode") Is Nothing Then
                context.Response.Redirect("~/PP/Login.aspx")
            End If
        End Sub

        ' Registers the script through the ScriptManager, so that it also runs after the UpdatePanel's partial
        ' postbacks: as a startup script when startup is True, else as a client script block.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal startup As Boolean)
            If startup Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(page, page.GetType(), script, script, True)
            End If
        End Sub

        ' Appends a dated entry to App_Data/ErrorLog.txt.
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal detail1 As String, ByVal detail2 As String)
            Dim path As String = HttpContext.Current.Server.MapPath("~/App_Data/ErrorLog.txt")
            File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf &
                               Convert.ToString(ex) & vbCrLf & detail1 & " " & detail2 & vbCrLf)
        End Sub
    End Class
End Namespace
