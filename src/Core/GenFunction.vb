Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Helpers shared by the screens: session check, client script, dates and the error log.</summary>
    Public Class GenFunction
        ''' <summary>Sends a request without a signed-in user to the sign-in page, which brings the user back.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse context.Session("UserCode") Is Nothing Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>Runs the script in the browser once the page, or the part of it that a partial postback updates, is shown.
        ''' The flag is kept for the callers: the script runs the same way with either value.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal flag As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), "Script" & script.GetHashCode(), script, True)
        End Sub

        Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
            Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Reads the text in exactly the format; a text that does not fit leaves the date as it was.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date?, ByVal format As String) As Boolean
            Dim parsed As Date
            If Not Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then Return False
            value = parsed
            Return True
        End Function

        ''' <summary>Appends the message and the exception to App_Data/ErrorLog.txt of the site.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal remark As String)
            Dim folder As String = HttpContext.Current.Server.MapPath("~/App_Data")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), String.Join(Environment.NewLine, Date.Now.ToString("s"), message, source, remark, Convert.ToString(ex), ""))
        End Sub
    End Class
End Namespace
