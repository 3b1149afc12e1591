Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization

' A browser's session with the page that the README's test command serves on 127.0.0.1:$PORT (8080).
Friend Class Site
    Friend Const PagePath As String = "/Radiology/RadiologyPendingRequisition.aspx"

    ' The folder of the served database, where the tests put their rows.
    Friend Shared ReadOnly DataFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "App_Data"))

    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {
        .BaseAddress = New Uri("http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080"))}

    Friend Function SignIn(ByVal outlet As String) As Site
        Send("/Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", "U1"}, {"OutletCode", outlet}}))
        Return Me
    End Function

    Friend Function Send(ByVal path As String, Optional ByVal content As HttpContent = Nothing) As HttpResponseMessage
        Return If(content Is Nothing, client.GetAsync(path), client.PostAsync(path, content)).Result
    End Function

    Friend Function GetPage(Optional ByVal query As String = "") As String
        Return Send(PagePath & query).Content.ReadAsStringAsync().Result
    End Function

    ' Clicks Search on the page: posts it back with its hidden fields and the given values of the search bar.
    Friend Function Search(ByVal page As String, ByVal fromDate As String, ByVal toDate As String, ByVal category As String, ByVal type As String) As String
        Dim form As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", "ctl00$ContentPlaceHolder1$btnSearch"}, {"__EVENTARGUMENT", ""},
            {"ctl00$ContentPlaceHolder1$txtFromDate", fromDate}, {"ctl00$ContentPlaceHolder1$txtToDate", toDate},
            {"ctl00$ContentPlaceHolder1$CmbCategory", category}, {"ctl00$ContentPlaceHolder1$ddlType", type}}
        For Each name As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
            form(name) = WebUtility.HtmlDecode(Regex.Match(page, "name=""" & name & """ id=""" & name & """ value=""([^""]*)""").Groups(1).Value)
        Next
        Return Send(PagePath, New FormUrlEncodedContent(form)).Content.ReadAsStringAsync().Result
    End Function

    ' Calls a page method as the PageMethods proxy does; its answer.
    Friend Function CallMethod(ByVal method As String, ByVal paramData As Dictionary(Of String, String)) As String
        Dim json As New JavaScriptSerializer
        Dim body As String = json.Serialize(New Dictionary(Of String, Object) From {{"paramData", paramData}})
        Dim answer As String = Send(PagePath & "/" & method, New StringContent(body, Encoding.UTF8, "application/json")).Content.ReadAsStringAsync().Result
        Return CStr(json.Deserialize(Of Dictionary(Of String, Object))(answer)("d"))
    End Function

    ' The requisition numbers that a page lists, in its order.
    Friend Shared Function Listed(ByVal page As String) As String
        Return String.Join(",", Regex.Matches(page, "hidPrslno_\d+"" type=""hidden"" value=""(\d+)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
    End Function
End Class

' Puts the test masters into the served database once.
Public Class ServedMasters
    Public Sub New()
        TestDatabase.Execute(Site.DataFolder, TestDatabase.Masters)
    End Sub
End Class
