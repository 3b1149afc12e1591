Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    Public Class GenFunction
        ''' <summary>
        ''' Shared by every GenFunction instance, so concurrent appends from separate instances,
        ''' such as the one RadiologyBLL creates for each failure, are serialized within the
        ''' process.
        ''' </summary>
        Private Shared ReadOnly LogLock As New Object

        ' Sends a caller without a signed-in user to the sign-in page, which returns to this page.
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            ' Len of a missing session value is 0, so both an absent and an empty UserCode count
            ' as not signed in.
            If Len(context.Session("UserCode")) <= 0 Then
                ' RawUrl is URL-encoded so its path and query come back intact after sign-in, e.g.
                ' /Login.aspx?ReturnUrl=%2fRadiology%2fRadiologyPendingRequisition.aspx.
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ' Appends a dated line to the log file named by the setting LogFile (relative to the application's folder).
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal s1 As String, ByVal s2 As String)
            ' The invariant culture keeps the local timestamp's layout fixed whatever the thread's
            ' culture.
            Dim line As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message
            If ex IsNot Nothing Then line &= " | " & ex.ToString()
            ' In Visual Basic a Nothing string compares equal to "", so s1 and s2 are left out
            ' whether they are Nothing or empty.
            If s1 <> "" Then line &= " | " & s1
            If s2 <> "" Then line &= " | " & s2
            SyncLock LogLock
                ' AppendAllText creates the file when it is missing; DataLayerTests reads it as
                ' App.log in the base directory.
                File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile")), line & Environment.NewLine)
            End SyncLock
        End Sub

        Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then
                ' This only defers the script until jQuery's document-ready; the final argument
                ' True makes ScriptManager add the script element in either case.
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ' A fresh GUID key on each call means that registering the same script twice adds it
            ' twice rather than replacing it.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef result As DateTime, ByVal format As String) As Boolean
            ' The text must match format exactly: with "dd/MM/yyyy", "10/01/2025" gives 10 January
            ' 2025, while "32/01/2025" returns False and leaves result at DateTime.MinValue.
            Return DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        Public Function GetDateString(ByVal value As DateTime, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
