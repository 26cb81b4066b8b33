Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>What the lab portal's pages share: the sign-in check, scripts for the browser and the log file.</summary>
    Public Class GenFunction
        Public Const SignInUrl As String = "~/Login.aspx"
        Public Const LogFile As String = "~/App_Data/LabPortal.log"

        ''' <summary>Sends a request that has no signed-in session to the sign-in.</summary>
        Public Sub CheckLPSession()
            Dim context = HttpContext.Current
            If context.Session("LPUserCode") Is Nothing Then context.Response.Redirect(SignInUrl)
        End Sub

        ''' <summary>Hands the script to the browser through the page's ScriptManager, after a full or an UpdatePanel
        ''' postback. Each call gets a key of its own and ends in a semicolon, so every script of a postback runs, one after
        ''' the other, whichever flag the pages pass.</summary>
        Public Sub RunScript(page As Page, script As String, flag As Boolean)
            Dim count As Integer = If(page.Items("RunScript"), 0) + 1
            page.Items("RunScript") = count
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & count, script & ";", True)
        End Sub

        ''' <summary>Appends the message and the exception to the site's log file.</summary>
        Public Sub AddToLogFile(message As String, ex As Exception, userCode As String, formName As String)
            Dim path = HttpContext.Current.Server.MapPath(LogFile)
            Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            File.AppendAllText(path, String.Join(" | ", Date.Now.ToString("s"), message, userCode, formName) & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub
    End Class
End Namespace
