' Echoes the Page, PrintStat and Mode query values and renders a DataTable found in
' Session("PrintData") as a table, column names first.
Imports System.Web.SessionState

Namespace Stubs
    ''' <summary>STAND-IN for the hospital system's result print preview (a report renderer): shows how it was
    ''' called and the rows that the calling screen left in Session("PrintData").</summary>
    Public Class ResultPrintPreview
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim html As New Text.StringBuilder("<!DOCTYPE html><html><head><title>Result print preview (stand-in)</title></head><body><h1>Result print preview (stand-in)</h1>")
            For Each name As String In {"Page", "PrintStat", "Mode"}
                html.AppendFormat("<p>{0}: <span id=""{0}"">{1}</span></p>", name, HttpUtility.HtmlEncode(context.Request.QueryString(name)))
            Next
            Dim data As DataTable = TryCast(context.Session("PrintData"), DataTable)
            If data IsNot Nothing Then
                html.Append("<table id=""PrintData"" border=""1""><tr>")
                For Each column As DataColumn In data.Columns
                    html.AppendFormat("<th>{0}</th>", HttpUtility.HtmlEncode(column.ColumnName))
                Next
                For Each row As DataRow In data.Rows
                    html.Append("</tr><tr>")
                    For Each value As Object In row.ItemArray
                        html.AppendFormat("<td>{0}</td>", HttpUtility.HtmlEncode(value))
                    Next
                Next
                html.Append("</tr></table>")
            End If
            context.Response.Write(html.Append("</body></html>").ToString)
        End Sub
    End Class
End Namespace
