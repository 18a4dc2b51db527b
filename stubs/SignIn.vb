' Stand-in for the hospital system's sign-in, at ~/Login.aspx, where GenFunction.CheckSession sends a visitor without a session.
' No password: it takes a user, hospital and lab code, puts UserCode, UserName, HoCode and LbCode into the session and returns
' to the page in ReturnUrl.
Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

Namespace Stubs
    Public Class SignIn
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim Form As NameValueCollection = Context.Request.Form
            Dim Message As String = ""
            If Context.Request.HttpMethod = "POST" Then
                Dim Users As DataTable = GetDataTable("SELECT usc_name FROM users WHERE us_code = @p0", Form("UserCode"))
                If Users.Rows.Count > 0 Then
                    Context.Session("UserCode") = Form("UserCode")
                    Context.Session("UserName") = Users.Rows(0)("usc_name")
                    Context.Session("HoCode") = Form("HoCode")
                    Context.Session("LbCode") = Form("LbCode")
                    If Context.Request.QueryString("ReturnUrl") <> "" Then
                        Context.Response.Redirect(Context.Request.QueryString("ReturnUrl"), False)
                        Return
                    End If
                    Message = "<p>Signed in as " & HttpUtility.HtmlEncode(Users.Rows(0)("usc_name")) & ".</p>"
                Else
                    Message = "<p>Unknown user.</p>"
                End If
            End If
            Context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h1>Sign in</h1>" & Message &
                "<form method=""post""><p>User <input name=""UserCode"" /></p><p>Hospital <input name=""HoCode"" value=""H01"" /></p>" &
                "<p>Lab <input name=""LbCode"" value=""L01"" /></p><p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
        End Sub
    End Class
End Namespace
