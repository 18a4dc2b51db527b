Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza
    ''' <summary>What the pages share: the session check, scripts for the browser, dates and times, and the error log.</summary>
    Public Class GenFunction
        ''' <summary>Sends a visitor without a session to the sign-in page, which brings them back to this address.</summary>
        Public Sub CheckSession()
            Dim Context As HttpContext = HttpContext.Current
            If Context.Session("UserCode") Is Nothing Then
                Context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>Runs the script in the browser once the page, or its partial update, has loaded. UniqueKey lets the same script run more than once.</summary>
        Public Sub RunScript(ByVal Page As Page, ByVal Script As String, ByVal UniqueKey As Boolean)
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), If(UniqueKey, Guid.NewGuid().ToString(), Script), Script, True)
        End Sub

        Public Function GetDateString(ByVal Value As Object, ByVal Format As String) As String
            Return CDate(Value).ToString(Format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Reads a time of today written in Format, with or without seconds.</summary>
        Public Function ConvertToTime(ByVal Text As String, ByRef Time As DateTime, ByVal Format As String) As Boolean
            Return DateTime.TryParseExact(Text, New String() {Format, Format & ":ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, Time)
        End Function

        ''' <summary>Appends the message and the exception to the site's Log/ErrorLog.txt.</summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal Ex As Exception, ByVal UserCode As String, ByVal FormName As String)
            Dim Folder As String = HttpContext.Current.Server.MapPath("~/Log")
            Directory.CreateDirectory(Folder)
            File.AppendAllText(Path.Combine(Folder, "ErrorLog.txt"), String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} {3}{4}{5}{4}", DateTime.Now, UserCode, FormName, Message, Environment.NewLine, Ex))
        End Sub
    End Class
End Namespace
