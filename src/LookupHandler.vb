Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Mediware.CAS.Core

''' <summary>Answers the page's lookups (LabResult/Lookup.ashx?list=labtech|specimen|antibiotic&amp;term=...)
''' with the matching rows as JSON: [{"label": name, "code": code}, ...].</summary>
Public Class LookupHandler
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            ' One instance may serve many requests, because ProcessRequest keeps everything in
            ' locals.
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        ' A missing term becomes '', which the BLL's contains-match turns into '%%', matching
        ' every name.
        Dim term As String = If(context.Request.QueryString("term"), "")
        Dim bll As New LabResultBLL
        Dim rows As DataTable
        Select Case context.Request.QueryString("list")
            Case "labtech"
                ' The empty code turns off GetLabTechnician's code filter.
                rows = bll.GetLabTechnician("", term)
            Case "specimen"
                rows = bll.GetSpecimens(term)
            Case "antibiotic"
                rows = bll.GetAntibiotics(term)
            Case Else
                ' An unknown or missing list name gets a 404 with no body.
                context.Response.StatusCode = 404
                Return
        End Select
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(
            From row As DataRow In rows.Rows Select New With {.label = row(1).ToString, .code = row(0).ToString}))
    End Sub
End Class
