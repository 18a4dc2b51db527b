' Stand-in for the larger system's result print preview (its report renderer), at ~/LabResult/ResultPrintPreview.aspx:
' lists the results handed to it in Session("PrintData"), with the query's Page, PrintStat and Mode.
Imports System.Collections.Specialized
Imports System.Web
Imports System.Text
Imports System.Web.SessionState

Namespace Stubs
    Public Class ResultPrintPreview
        Implements IHttpHandler, IReadOnlySessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal Context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim Query As NameValueCollection = Context.Request.QueryString
            Dim Html As New StringBuilder("<!DOCTYPE html><html><head><title>Result print preview</title></head><body><h1>Result print preview</h1>")
            Html.AppendFormat("<p>Page: {0}, PrintStat: {1}, Mode: {2}</p><table border=""1""><tr>", HttpUtility.HtmlEncode(Query("Page")), HttpUtility.HtmlEncode(Query("PrintStat")), HttpUtility.HtmlEncode(Query("Mode")))
            Dim PrintData As DataTable = Context.Session("PrintData")
            For Each Column As DataColumn In PrintData.Columns
                Html.Append("<th>" & Column.ColumnName & "</th>")
            Next
            Html.Append("</tr>")
            For Each Row As DataRow In PrintData.Rows
                Html.Append("<tr>")
                For Each Value As Object In Row.ItemArray
                    Html.Append("<td>" & HttpUtility.HtmlEncode(Value.ToString()) & "</td>")
                Next
                Html.Append("</tr>")
            Next
            Context.Response.Write(Html.Append("</table></body></html>").ToString())
        End Sub
    End Class
End Namespace
