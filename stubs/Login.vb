' A request renders the user list from the LabDb database and a link per test row; a POST whose
' UserCode matches a user first copies that row's codes into the session, then redirects only when
' ReturnUrl starts with "/", else the page shows again with the new name.
Imports System.Configuration
Imports System.Web.SessionState
Imports Npgsql

Namespace Stubs
    ''' <summary>STAND-IN for the hospital system's sign-in: lists the users of the database, no password.
    ''' Choosing one fills the session values that the screens read and returns to the page that was asked for.</summary>
    Public Class Login
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Private Shared Function Query(ByVal sql As String, Optional ByVal userCode As String = "") As DataTable
            Dim table As New DataTable
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabDb").ConnectionString),
                  adapter As New NpgsqlDataAdapter(sql, con)
                adapter.SelectCommand.Parameters.AddWithValue("user", userCode)
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim returnUrl As String = If(context.Request("ReturnUrl"), "")
            If context.Request.HttpMethod = "POST" Then
                Dim user As DataTable = Query("select * from users where user_code = @user", context.Request.Form("UserCode"))
                If user.Rows.Count > 0 Then
                    With user.Rows(0)
                        context.Session("UserCode") = .Item("user_code").ToString
                        context.Session("UserName") = .Item("user_name").ToString
                        context.Session("HoCode") = .Item("ho_code").ToString
                        context.Session("LbCode") = .Item("lb_code").ToString
                        context.Session("OutletCode") = .Item("outlet_code").ToString
                    End With
                    If returnUrl.StartsWith("/") Then context.Response.Redirect(returnUrl)
                End If
            End If

            Dim html As New Text.StringBuilder("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h1>Sign in (stand-in)</h1>")
            html.AppendFormat("<p>Signed in: <span id=""signedIn"">{0}</span></p><form method=""post""><input type=""hidden"" name=""ReturnUrl"" value=""{1}"" />",
                              HttpUtility.HtmlEncode(context.Session("UserName")), HttpUtility.HtmlAttributeEncode(returnUrl))
            For Each row As DataRow In Query("select user_code, user_name from users order by user_code").Rows
                html.AppendFormat("<label><input type=""radio"" name=""UserCode"" value=""{0}"" /> {1}</label><br />",
                                  HttpUtility.HtmlAttributeEncode(row("user_code")), HttpUtility.HtmlEncode(row("user_name")))
            Next
            html.Append("<input type=""submit"" id=""btnSignIn"" value=""Sign in"" /></form><h2>Demo tests</h2><ul>")
            For Each row As DataRow In Query("select t.bmc_slno, t.bmc_cnt, t.tsc_pdcodesub, b.bm_no from testresult t join bill b on b.bmc_slno = t.bmc_slno order by 1").Rows
                html.AppendFormat("<li><a href=""LabResult/MicroscopyResultEntry.aspx?BmcSlno={0}&amp;bmcCnt={1}&amp;Pdsubcode={2}"">{3} {2}</a></li>",
                                  HttpUtility.UrlEncode(row("bmc_slno")), HttpUtility.UrlEncode(row("bmc_cnt")), HttpUtility.UrlEncode(row("tsc_pdcodesub")), HttpUtility.HtmlEncode(row("bm_no")))
            Next
            context.Response.Write(html.Append("</ul></body></html>").ToString)
        End Sub
    End Class
End Namespace
