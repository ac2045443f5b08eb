' STAND-IN: the sign-in page of the larger hospital program, which is not in this repository.
' It checks no password: it puts the user code and the hospital code that it is given into the
' session, as the real sign-in does, and goes to the approval page.
Imports System.Web

Namespace ASP

    Public Class login_aspx
        Inherits System.Web.UI.Page
        Implements System.Web.SessionState.IRequiresSessionState

        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            If context.Request.HttpMethod = "POST" Then
                context.Session("UserCode") = context.Request.Form("UserCode")
                context.Session("HoCode") = context.Request.Form("HoCode")
                context.Response.Redirect("~/MRD/MRD_EmrRequestApproval.aspx", False)
                Return
            End If
            context.Response.Write("<html><body><form method=""post"">User code <input name=""UserCode"" /> Hospital code <input name=""HoCode"" /> <input type=""submit"" value=""Sign in"" /></form></body></html>")
        End Sub

    End Class

End Namespace
