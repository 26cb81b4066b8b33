' Stand-in for the lab portal's sign-in, which belongs to the larger portal and is not part of this project.
' Served at Login.aspx (see web.config): it checks a name and password against the active users in LABPORTALUSER,
' sets the session values that the admin page reads, then goes to the page.
Imports Cylaza.Sysatro.CAS.Core

Public Class LoginStub
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim message = ""
        If context.Request.HttpMethod = "POST" Then
            Using con = LabPortalBLL.OpenConnection(),
                  cmd As New NpgsqlCommand("SELECT LPN_SLNO, LPC_USERTYPE, RH_CODE, MH_CODE FROM LABPORTALUSER " &
                                           "WHERE LPC_NAME = @name AND LPC_PASSWORD = @password AND LPN_ACTIVE = 1", con)
                cmd.Parameters.AddWithValue("name", context.Request.Form("name") & "")
                cmd.Parameters.AddWithValue("password", context.Request.Form("password") & "")
                Using reader = cmd.ExecuteReader()
                    If reader.Read() Then
                        context.Session("LPUserCode") = reader("LPN_SLNO")
                        context.Session("UserCode") = reader("LPN_SLNO")
                        context.Session("UserType") = reader("LPC_USERTYPE")
                        context.Session("LPRHCode") = reader("RH_CODE")
                        context.Session("MHCODE") = reader("MH_CODE")
                        context.Response.Redirect("~/LP/LPAdmin.aspx")
                        Return
                    End If
                End Using
            End Using
            message = "<p class=""error"">Wrong name or password.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" & message &
            "<label>Name <input name=""name"" /></label> <label>Password <input name=""password"" type=""password"" /></label> " &
            "<input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
