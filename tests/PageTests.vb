Imports System.Net
Imports System.Net.Http
Imports Xunit

' Over HTTP, against the servers that the README's test command starts; each test has its own outlet and requisitions.
Public Class PageTests
    Implements IClassFixture(Of ServedMasters)

    ''' <summary>
    ''' Writes straight into the served database, which every test shares; that is why each test
    ''' uses its own outlet and requisition numbers.
    ''' </summary>
    Private Shared Sub AddRows(ByVal sql As String)
        TestDatabase.Execute(Site.DataFolder, sql)
    End Sub

    Private Shared Function Checklist(ByVal prSlno As String, ByVal ptNo As String, Optional ByVal visitNo As String = "", Optional ByVal ednType As String = "") As Dictionary(Of String, String)
        ' Supplies every key LoadChecklist reads, with "" for those the test does not set.
        Return New Dictionary(Of String, String) From {{"visitNo", visitNo}, {"ptno", ptNo}, {"doCode", ""}, {"prslno", prSlno}, {"pccode", ""}, {"ipno", ""}, {"visitdate", ""}, {"edntype", ednType}}
    End Function

    <Fact>
    Public Sub AfterSignInThePageListsTheOutletsRequisitionsOfYesterdayAndTodayTheRadiologyCategoriesAndItsEdnType()
        ' Dates follow local time: 101 is yesterday, 102 and 105 are today, 103 falls outside the
        ' default range and 104 belongs to outlet H9. P10's name and 101's remarks hold quotes, <
        ' and & to check encoding.
        AddRows("INSERT INTO PATIENT VALUES ('P10', '2', 'Anne ""Nan"" Lee', '1975-03-03', 'F', 'G', '5550010', NULL, 'Lane 3', NULL);" &
                "INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, PRC_REMARKS) VALUES (101, datetime('now', 'localtime', '-1 day'), 'H1', 'P1', 'Creatinine < 1.2 & ""stable""')," &
                " (102, datetime('now', 'localtime'), 'H1', 'P2', NULL), (103, datetime('now', 'localtime', '-2 days'), 'H1', 'P1', NULL), (104, datetime('now', 'localtime'), 'H9', 'P1', NULL)," &
                " (105, datetime('now', 'localtime'), 'H1', 'P10', NULL);")

        ' EdnType arrives in the query string and is echoed into the page's script, as the next
        ' assertions show.
        Dim page As String = New Site().SignIn("H1").GetPage("?EdnType=1")

        Assert.Equal("101,102,105", Site.Listed(page))
        Assert.Contains("LoadChecklistOf($(this), '1');", page)
        Assert.Contains("LoadChecklistOf(checklistIcon, '1');", page)
        ' The salutation alias and the name are joined with no space between them.
        Assert.Contains("Mrs.Mary", page)
        ' A patient's name and a requisition's remarks are shown as text, in the cells and their titles.
        Assert.Contains("title=""Mrs.Anne &quot;Nan&quot; Lee""", page)
        Assert.DoesNotContain("""Nan""", page)
        ' The remarks title starts with a space, and every special character is HTML-encoded.
        Assert.Contains("title="" Creatinine &lt; 1.2 &amp; &quot;stable&quot;""", page)
        Assert.DoesNotContain("< 1.2", page)
        Assert.Contains("<option value=""XR"">X-Ray</option>", page)
        Assert.Contains("<option value=""CT"">CT Scan</option>", page)
        ' Only categories of type R are offered, so the laboratory category is absent.
        Assert.DoesNotContain("Laboratory", page)
    End Sub

    <Fact>
    Public Sub WithoutSignInThePageSendsTheBrowserToTheSignIn()
        ' The client does not follow redirects, so the 302 itself can be inspected.
        Dim answer As HttpResponseMessage = New Site().Send(Site.PagePath)

        Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
        Assert.Equal("/Login.aspx?ReturnUrl=%2fRadiology%2fRadiologyPendingRequisition.aspx", answer.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub SearchListsTheRequisitionsOfTheDateRangeTypeAndCategory()
        ' 204 falls outside the range, 202 is the IP requisition, and 205 carries the only CT
        ' item.
        AddRows("INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, IP_NO) VALUES (201, '2025-01-10 09:00', 'H2', 'P1', NULL)," &
                " (202, '2025-01-11 09:00', 'H2', 'P2', 'IP1'), (203, '2025-01-11 10:00', 'H2', 'P1', NULL), (204, '2025-01-12 09:00', 'H2', 'P1', NULL), (205, '2025-01-11 11:00', 'H2', 'P1', NULL);" &
                "INSERT INTO RAD_REQUEST_ITEM (PR_SLNO, PRN_ITEMSLNO, PD_CODE) VALUES (201, 1, 'X1'), (202, 1, 'X1'), (203, 1, 'X1'), (204, 1, 'X1'), (205, 1, 'C1');")
        Dim session As Site = New Site().SignIn("H2")

        ' Dates are given day first; category "0" lists every category, as 205 with its CT item
        ' shows.
        Dim page As String = session.Search(session.GetPage(), "10/01/2025", "11/01/2025", "0", "")
        Assert.Equal("201,202,203,205", Site.Listed(page))

        ' Searching again posts back the listed page, a body that nginx keeps in a file.
        Assert.Equal("201,203", Site.Listed(session.Search(page, "10/01/2025", "11/01/2025", "XR", "O")))
    End Sub

    <Fact>
    Public Sub SearchWithoutAFromDateOrWithAWrongOneSaysSo()
        Dim session As Site = New Site().SignIn("H2")

        Assert.Contains("ShowError('Warning','Please enter from date ');", session.Search(session.GetPage(), "", "11/01/2025", "0", ""))
        ' Day 32 does not parse, and the page reports an error instead of a warning.
        Assert.Contains("ShowError('Error','Failed to load List ');", session.Search(session.GetPage(), "32/01/2025", "11/01/2025", "0", ""))
    End Sub

    <Fact>
    Public Sub LoadChecklistShowsTheItemsWithTheirChecklistAndWithEdnTypeTheAddChecklistIcon()
        ' Requisition 301 has C1 with radiologist D1, nurse 1 and checklist 31, plus X1 with none;
        ' 302 has X1 only.
        AddRows("INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, VISIT_SLNO) VALUES (301, '2025-02-01', 'H3', 'P1', 'V31'), (302, '2025-02-01', 'H3', 'P1', 'V31');" &
                "INSERT INTO RAD_REQUEST_ITEM VALUES (301, 1, 'C1', 'D1', 1), (301, 2, 'X1', NULL, NULL), (302, 1, 'X1', NULL, NULL);" &
                "INSERT INTO RAD_CHECKLIST (RCN_SLNO, PR_SLNO, PRN_ITEMSLNO, RCC_IVCONTRAST, RCC_PLAINREMARK) VALUES (31, 301, 1, 'Y', 'prior reaction');")
        Dim session As Site = New Site().SignIn("H3")

        Dim withChecklist As String = session.CallMethod("LoadChecklist", Checklist("301", "P1"))
        ' The remark box carries its checklist number in data-slno, which the save sends back.
        Assert.Contains("data-slno='31'   value='prior reaction'", withChecklist)
        Assert.Contains("id='chkIVContrastYes' checked='checked'", withChecklist)
        Assert.Contains("value='Dr Ray' ", withChecklist)
        Assert.Contains("value='Anna' ", withChecklist)
        Assert.Contains(" Chest X-Ray ", withChecklist)
        Assert.DoesNotContain("clsAddChecklist", withChecklist)
        Dim withoutChecklist As String = session.CallMethod("LoadChecklist", Checklist("302", "P1"))
        ' The radiologist box is rendered and numbered even when the item has no checklist.
        Assert.Contains("id='txtDocName1'", withoutChecklist)
        Assert.DoesNotContain("clsChecklistRem", withoutChecklist)
        ' The add-checklist icon appears only with visit V31 and EdnType 1 given.
        Assert.Contains("clsAddChecklist", session.CallMethod("LoadChecklist", Checklist("302", "P1", "V31", "1")))
        ' A new Site has no session cookie, so the method returns this text as its whole answer.
        Assert.Equal("Session Expired", New Site().CallMethod("LoadChecklist", Checklist("301", "P1")))
    End Sub

    <Fact>
    Public Sub LoadAjaxListsTheRadiologyDoctorsAndTheNursesOfTheFilterAfterSignIn()
        Dim session As Site = New Site().SignIn("H5")

        Dim doctors As String = session.CallMethod("LoadAjax", New Dictionary(Of String, String) From {{"Type", "DocName"}, {"sFilter", "e"}, {"Ctrl", "txtDocName1"}})
        ' The matched part of the name is shown in red, and the link passes the name, code and
        ' target box to InsertRadiologist.
        Assert.Contains("InsertRadiologist('Dr Beam','D3','txtDocName1');"">Dr B<span style='color:red'>e</span>am</a>", doctors)
        ' Dr Ray lacks an "e", and Dr Gen contains one but is not a radiology doctor.
        Assert.DoesNotContain("Dr Ray", doctors)
        Assert.DoesNotContain("Dr Gen", doctors)
        Dim nurses As String = session.CallMethod("LoadAjax", New Dictionary(Of String, String) From {{"Type", "NurName"}, {"sFilter", "ell"}, {"Ctrl", "txtNurName1"}})
        Assert.Contains("InsertNurse('Bella','2','txtNurName1');", nurses)
        Assert.Contains("'Della','3'", nurses)
        Assert.DoesNotContain("Anna", nurses)
        ' Checked with Contains, because this answer carries more than the bare text.
        Assert.Contains("Session Expired", New Site().CallMethod("LoadAjax", New Dictionary(Of String, String) From {{"Type", "NurName"}, {"sFilter", ""}, {"Ctrl", "x"}}))
    End Sub

    <Fact>
    Public Sub EnterDetailsSavesTheRadiologistNurseAndRemarksThatLoadChecklistThenShows()
        AddRows("INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO) VALUES (401, '2025-03-01', 'H4', 'P2');" &
                "INSERT INTO RAD_REQUEST_ITEM VALUES (401, 1, 'C1', NULL, NULL);" &
                "INSERT INTO RAD_CHECKLIST (RCN_SLNO, PR_SLNO, PRN_ITEMSLNO) VALUES (41, 401, 1);")
        Dim session As Site = New Site().SignIn("H4")
        ' Records end with ~ and their fields are separated by commas: radiologist Dr Beam D3,
        ' nurse Bella 2, patient P2, procedure C1, requisition 401 and item 1; the remarks follow
        ' checklist 41 in the order plain, IV, rectal, oral, mannitol.
        Dim details As New Dictionary(Of String, String) From {
            {"billDetail", "1,Dr Beam,D3,Bella,2,P2,C1,401,1~"}, {"RemarkDetail", "41,plain ok,iv ok,rectal ok,oral ok,mannitol ok~"}}

        ' Called without sign-in first, so the later save shows that this call wrote nothing that
        ' mattered.
        Assert.Equal("Session Expired", New Site().CallMethod("EnterDetails", details))
        Assert.Equal("Success", session.CallMethod("EnterDetails", details))

        Dim saved As String = session.CallMethod("LoadChecklist", Checklist("401", "P2"))
        ' Matches the page's markup exactly, including its run of spaces before data-Code.
        Assert.Contains("value='Dr Beam'           data-Code= 'D3'", saved)
        Assert.Contains("value='Bella'           data-Code= '2'", saved)
        For Each remark As String In {"plain ok", "iv ok", "rectal ok", "oral ok", "mannitol ok"}
            Assert.Contains("value='" & remark & "'", saved)
        Next
    End Sub
End Class
