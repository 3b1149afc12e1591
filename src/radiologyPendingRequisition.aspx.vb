Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.UI
Imports System.Data
Imports System.IO
Imports System.Web.UI.WebControls
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Web.Services

Partial Class Radiology_RadiologyPendingRequisition
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Helper shared by the page's instance methods; the shared web methods below cannot reach it,
    ''' so each creates its own GenFunction.
    ''' </summary>
    Dim _genFun As New GenFunction


#Region "Page Load"
    ''' <summary>
    ''' The session check runs before anything else on every request. Defaults and list loading
    ''' happen only on the first request. On that first pass FillSearchRepeater runs before
    ''' LoadCategory has bound CmbCategory, so SelectedValue is still empty and pccode ends up ""
    ''' just as it would for "ALL".
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckSession()
        If Page.IsPostBack = False Then
            ' The dates use the invariant culture and the same dd/MM/yyyy pattern that
            ' FillSearchRepeater parses, so the default range of yesterday to today always parses
            ' back.
            Me.txtFromDate.Value = DateTime.Now.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Me.txtToDate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            InitializeContents()
            LoadCategory()
        End If
    End Sub
#End Region

#Region "Initialize Controls"
    ''' <summary>
    ''' This wrapper gives first-load failures their own log entry and a "Page Load Error" warning.
    ''' FillSearchRepeater also catches its own errors, so this catch only sees what escapes it.
    ''' </summary>
    Sub InitializeContents()
        Try
            FillSearchRepeater()

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Me.RunScript("ShowError('Warning', 'Page Load Error ');")
        End Try
    End Sub
    ''' <summary>
    ''' The script key joins the current second with Rnd, so several scripts registered in one
    ''' request get distinct keys and none is skipped as a duplicate. The final True makes
    ''' ScriptManager add the script tags. addScriptTag only defers the code to jQuery's
    ''' document-ready.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
#End Region

#Region "Fill Details"
    ''' <summary>
    ''' The search button reruns the same load with whatever dates, category and type are currently
    ''' posted.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.ServerClick
        FillSearchRepeater()
    End Sub
    ''' <summary>
    ''' Validation runs in this order: empty dates, then date format, then the query. An empty date
    ''' shows a warning and returns without rebinding the repeater. An unparseable date throws into
    ''' the catch below, so the user sees the generic "Failed to load List" rather than which date
    ''' was wrong.
    ''' </summary>
    Private Sub FillSearchRepeater()
        Try
            Dim tmpDt As New DataTable
            Dim hspDto As New HospitalSettingsDto
            Dim settingsBll As New Cylaza.Mediware.CAS.Domain.SettingsBLL
            hspDto = settingsBll.GetHospitalSettings()

            Dim dtFrom As DateTime, dtTo As DateTime


            ' Trimming first means a date box holding only spaces counts as empty.
            If txtFromDate.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter from date ');", True)
                txtFromDate.Focus()
                Exit Sub
            End If

            If txtToDate.Value.Trim.Length <= 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter to date ');", True)
                txtToDate.Focus()
                Exit Sub
            End If


            ' The pattern matches the one Page_Load writes, so a value such as 05/03/2024 is read
            ' as day 5, month 3.
            If _genFun.ConvertToDate(txtFromDate.Value.Trim, dtFrom, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid From Date")
            End If
            If _genFun.ConvertToDate(txtToDate.Value.Trim, dtTo, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid To Date")
            End If

            ' "0" is the value of the "ALL" item that LoadCategory inserts, so choosing ALL sends
            ' an empty category code instead of "0".
            Dim pccode = ""
            If CmbCategory.SelectedValue <> "0" Then
                pccode = CmbCategory.SelectedValue
            End If

            Dim btl As New Cylaza.Mediware.CAS.Domain.RadiologyBLL
            ' The outlet comes from session state, not from the page; the type dropdown's value is
            ' passed through unchanged.
            tmpDt = btl.GetPendingRequestDetails(Session("OutletCode"), dtFrom, dtTo, pccode, ddlType.SelectedValue)
            ' When no rows come back, an empty DataTable is bound, so the repeater is cleared
            ' instead of showing the previous search.
            If IsNothing(tmpDt) = False And tmpDt.Rows.Count > 0 Then
                rptPendingList.DataSource = tmpDt
                rptPendingList.DataBind()
            Else
                rptPendingList.DataSource = New DataTable
                rptPendingList.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to load List ');", True)
        Finally

        End Try
    End Sub

#End Region

#Region "Function"
    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into "", so null columns render as empty text.
    ''' LoadChecklist uses this for element text and for single-quoted attribute values alike.
    ''' </summary>
    Private Shared Function HtmlEnc(value As Object) As String
        Return HttpUtility.HtmlEncode(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' The value is escaped for a JavaScript string literal first, then for an HTML attribute. This
    ''' is the reverse of how the browser decodes it: first the onclick attribute, then the script.
    ''' Swapping the two calls would let the attribute decoding undo the script escaping.
    ''' </summary>
    Private Shared Function JsArg(value As Object) As String
        Return HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(value)))
    End Function

    ''' <summary>
    ''' Regex.Escape makes the filter match literally, case-insensitively. Text between matches and
    ''' each match are encoded separately, so the only raw markup is the red span. Example: text
    ''' "Radiology", filter "log" matches at index 5 with length 3. The result is "Radio", then a
    ''' span around "log", then "y" from pos 8. A null or empty filter returns the whole text
    ''' encoded.
    ''' </summary>
    Private Shared Function HighlightMatch(text As String, filter As String) As String
        If String.IsNullOrEmpty(filter) Then Return HttpUtility.HtmlEncode(text)
        Dim sb As New StringBuilder
        Dim pos As Integer = 0
        For Each m As Match In Regex.Matches(text, Regex.Escape(filter), RegexOptions.IgnoreCase)
            sb.Append(HttpUtility.HtmlEncode(text.Substring(pos, m.Index - pos)))
            sb.Append("<span style='color:red'>").Append(HttpUtility.HtmlEncode(m.Value)).Append("</span>")
            pos = m.Index + m.Length
        Next
        sb.Append(HttpUtility.HtmlEncode(text.Substring(pos)))
        Return sb.ToString
    End Function

    ''' <summary>
    ''' This is protected, so page markup can call it. DBNull gives "". The length test uses the
    ''' trimmed value, but the cut and the returned value use the untrimmed string. Example:
    ''' "ABCDEFG" with Len 4 returns "ABCD".
    ''' </summary>
    Protected Function TrimString(obj As Object, Len As Integer) As String
        If IsDBNull(obj) Then
            Return ""
        ElseIf obj.ToString.Trim.Length > Len Then
            Return obj.ToString.Substring(0, Len)
        Else
            Return obj.ToString
        End If
    End Function
#End Region

#Region "Load Procedure Category"
    ''' <summary>
    ''' "R" selects the procedure categories loaded here. PC_CODE becomes each item's value and
    ''' PCC_DESC its text.
    ''' </summary>
    Private Sub LoadCategory()
        Try

            Dim btl As New Cylaza.Mediware.CAS.Domain.RadiologyBLL
            Dim resultDt As DataTable
            resultDt = btl.GetProcedureCategory("R")
            CmbCategory.DataSource = resultDt
            CmbCategory.DataValueField = "PC_CODE"
            CmbCategory.DataTextField = "PCC_DESC"
            CmbCategory.DataBind()
            ' The insert comes after DataBind because binding replaces the item list. Its value
            ' "0" is what FillSearchRepeater treats as no category.
            CmbCategory.Items.Insert(0, New ListItem("ALL", "0"))
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to load Category ');", True)
        Finally
        End Try
    End Sub
#End Region

#Region "Load Checklist Details"
    ''' <summary>
    ''' This is a page method called from client script with a dictionary of string parameters. It
    ''' returns an HTML table, "Checklist Not Found", "Session Expired", or "" on any error. Rows
    ''' are grouped by PD_CODE only when they arrive consecutively: a header row is written each
    ''' time PD_CODE differs from the row before it, so unsorted data would repeat headers.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function LoadChecklist(paramData As Dictionary(Of String, String)) As String
        Dim res As String

        Dim invbll As New InvestigationBLL
        Dim dt As New DataTable
        Dim _genFun As New GenFunction
        Try
            ' Len of a missing session value is 0, so an absent UserCode returns "Session Expired"
            ' before any lookup.
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                Return "Session Expired"
            End If

            Dim VisitNo As String = ""
            Dim patientNo As String = ""
            Dim doctorCode As String = ""
            Dim plSlNo As String = ""
            Dim pccode As String = ""
            Dim ipno As String = ""
            Dim visitdate As Date

            Dim prevPdCode As String = ""


            ' The Dictionary indexer throws KeyNotFoundException for any missing key. That lands
            ' in the catch, so a request missing visitNo, ptno, doCode, prslno, pccode, ipno or
            ' visitdate returns "".
            VisitNo = paramData("visitNo").Trim
            patientNo = paramData("ptno").Trim
            doctorCode = paramData("doCode").Trim
            plSlNo = paramData("prslno").Trim
            pccode = paramData("pccode").Trim
            ipno = paramData("ipno").Trim
            ' The ConvertToDate result is not checked. A blank visitdate leaves visitdate at the
            ' default Date value when it is passed to the query.
            If paramData("visitdate").Trim <> "" Then
                _genFun.ConvertToDate(paramData("visitdate"), visitdate, "dd/MM/yyyy")
            End If

            dt = invbll.GetRadiologyInvgstchecklist(patientNo, VisitNo, doctorCode, plSlNo, visitdate, pccode, ipno)

            ' contCnt counts PD_CODE groups and becomes the suffix of the doctor and nurse input
            ' ids. Every row inside one group therefore shares ids, for example txtDocName1.
            Dim contCnt As Integer = 0
            Dim PHpt As String
            If dt.Rows.Count > 0 Then
                PHpt = "<table style='width: 100%;' class='CommonTable tblchecklist' cellspacing='0'>"


                PHpt = PHpt & " <tbody>"
                For Each dtr As DataRow In dt.Rows

                    ' prevPdCode starts as "", so the first row opens a group unless its PD_CODE
                    ' is itself empty.
                    If prevPdCode <> dtr("PD_CODE") Then
                        contCnt = contCnt + 1
                        PHpt = PHpt & " <tr>"

                        PHpt = PHpt & "     <td colspan='7' style='background-color: #c9c5c5;font-weight:bold;'> " + HtmlEnc(dtr("PDC_DESC")) + " "

                        ' Val gives 0 for a non-numeric edntype, which suppresses the add icon.
                        ' With a visit number the icon carries the visit serial and opip OP;
                        ' otherwise it carries IP_NO and opip IP. In both cases data-visitdate is
                        ' today's date, not the row's.
                        If Val(paramData("edntype")) > 0 And VisitNo <> "" Then
                            PHpt = PHpt & "     <img src='../img/add.png' style='width:auto;display: inline-block;width:12px;' title='Add Checklist' class='NewButton clsAddChecklist' "
                            PHpt = PHpt & "     data-ptno='" & HtmlEnc(dtr("PT_NO")) & "' data-docode='" & HtmlEnc(dtr("DO_CODE")) & "' data-visitno='" & HtmlEnc(dtr("Visit_Slno")) & "' data-pdcode='" & HtmlEnc(dtr("pd_code")) & "' data-opip='OP' data-visitdate='" & Date.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' data-title='" & HtmlEnc(dtr("pdc_desc")) & "' />"
                        ElseIf Val(paramData("edntype")) > 0 Then
                            PHpt = PHpt & "     <img src='../img/add.png' style='width:auto;display: inline-block;width:12px;' title='Add Checklist' class='NewButton clsAddChecklist' "
                            PHpt = PHpt & "     data-ptno='" & HtmlEnc(dtr("PT_NO")) & "' data-docode='" & HtmlEnc(dtr("DO_CODE")) & "' data-ipno='" & HtmlEnc(dtr("IP_NO")) & "' data-pdcode='" & HtmlEnc(dtr("pd_code")) & "'  data-opip='IP' data-visitdate='" & Date.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' data-title='" & HtmlEnc(dtr("pdc_desc")) & "' />"
                        End If
                        PHpt = PHpt & "     </td>"
                        PHpt = PHpt & " </tr>"
                    End If
                    ' The five checklist rows appear only when the row has a checklist record,
                    ' that is, a non-null Rcn_Slno. Their checkboxes are disabled and only display
                    ' the stored answers. The editable parts are the clsChecklistRem remark boxes,
                    ' each tagged with the record's RCN_SLNO.
                    If IsDBNull(dtr("Rcn_Slno")) = False Then
                        PHpt = PHpt & " <tr>"
                        ' "Y" ticks Yes and "N" ticks No; any other stored value, including null,
                        ' leaves both boxes unticked.
                        PHpt = PHpt & "     <td style='width:15%;'> Plain</td><td  style='width:1%;'>:</td><td><input type='checkbox' runat='server' id='chkPlainYes' " & IIf(dtr("RCC_PLAIN").ToString() = "Y", "checked='checked'", "") & "  disabled /><label for='chkPlainYes'>Yes</label>"
                        PHpt = PHpt & "     <input type='checkbox' runat='server' id='chkPlainNo' " & IIf(dtr("RCC_PLAIN").ToString() = "N", "checked='checked'", "") & " disabled  /><label for='chkPlainNo'>No</label>"
                        PHpt = PHpt & "     </td>"
                        PHpt = PHpt & "     <td style='width:8%'> Remarks</td><td  style='width:1%;'>:</td><td><input type='text' id='txtplainremarks' pasteable maxlength='1500' style='width: 95%' class='clsChecklistRem'  data-slno='" + HtmlEnc(dtr("RCN_SLNO")) + "'   value='" + HtmlEnc(dtr("RCC_PLAINREMARK")) + "' /></td>"
                        PHpt = PHpt & " </tr>"

                        PHpt = PHpt & " <tr>"
                        PHpt = PHpt & "     <td> IV Contrast</td><td>:</td><td><input type='checkbox' runat='server' id='chkIVContrastYes' " & IIf(dtr("RCC_IVContrast").ToString() = "Y", "checked='checked'", "") & " disabled /><label for='chkIVContrastYes'>Yes</label>"
                        PHpt = PHpt & "     <input type='checkbox' runat='server' id='chkIVContrastNo' " & IIf(dtr("RCC_IVContrast").ToString() = "N", "checked='checked'", "") & " disabled /><label for='chkIVContrastNo'>No</label>"
                        PHpt = PHpt & "     </td>"
                        PHpt = PHpt & "     <td style='width:8%;'> Remarks</td><td  style='width:1%;'>:</td><td><input type='text' id='txtIVremarks' pasteable maxlength='1500'  style='width: 95%' class='clsChecklistRem' data-slno='" + HtmlEnc(dtr("RCN_SLNO")) + "'  value='" + HtmlEnc(dtr("RCC_IVCONTRASTREMARK")) + "' /></td>"
                        PHpt = PHpt & " </tr>"

                        PHpt = PHpt & " <tr>"
                        PHpt = PHpt & "     <td> Rectal Contrast</td><td>:</td><td><input type='checkbox' runat='server' id='chkRectalContrastYes' " & IIf(dtr("RCC_RectalContrast").ToString() = "Y", "checked='checked'", "") & " disabled /><label for='chkRectalContrastYes'>Yes</label>"
                        PHpt = PHpt & "     <input type='checkbox' runat='server' id='chkRectalContrastNo' " & IIf(dtr("RCC_RectalContrast").ToString() = "N", "checked='checked'", "") & " disabled /><label for='chkRectalContrastNo'>No</label>"
                        PHpt = PHpt & "     </td>"
                        PHpt = PHpt & "     <td style='width:8%;'> Remarks</td><td  style='width:1%;'>:</td><td><input type='text' id='txtRectalremarks'  pasteable maxlength='1500'  style='width: 95%' class='clsChecklistRem'  data-slno='" + HtmlEnc(dtr("RCN_SLNO")) + "'  value='" + HtmlEnc(dtr("RCC_RECTALCONTRASTREMARK")) + "' /></td>"
                        PHpt = PHpt & " </tr>"

                        PHpt = PHpt & " <tr>"
                        PHpt = PHpt & "     <td> Oral Contrast</td><td>:</td><td><input type='checkbox' runat='server' id='chkOralContrastYes' " & IIf(dtr("RCC_OralContrast").ToString() = "Y", "checked='checked'", "") & " disabled /><label for='chkOralContrastYes'>Yes</label>"
                        PHpt = PHpt & "     <input type='checkbox' runat='server' id='chkOralContrastNo' " & IIf(dtr("RCC_OralContrast").ToString() = "N", "checked='checked'", "") & " disabled /><label for='chkOralContrastNo'>No</label>"
                        PHpt = PHpt & "     </td>"
                        PHpt = PHpt & "     <td style='width:8%;'> Remarks</td><td  style='width:1%;'>:</td><td><input type='text' id='txtOralremarks'  pasteable maxlength='1500'  style='width: 95%'  class='clsChecklistRem'  data-slno='" + HtmlEnc(dtr("RCN_SLNO")) + "' value='" + HtmlEnc(dtr("RCC_ORALCONTRASTREMARK")) + "'  /></td>"
                        PHpt = PHpt & " </tr>"

                        PHpt = PHpt & " <tr>"
                        ' Mannitol is shown read-only in a disabled textarea; only its remark
                        ' beside it can be edited.
                        PHpt = PHpt & "     <td> Mannitol</td> <td>:</td> <td><textarea id='txtMannitol' disabled runat='server' maxlength='2000' style='width: 95%'"
                        PHpt = PHpt & "      >" + HtmlEnc(dtr("RCC_Mannitol")) + "</textarea></td>"
                        PHpt = PHpt & "     <td style='width:8%;'> Remarks</td><td  style='width:1%;'>:</td><td><input type='text' id='txtMannitolremarks' pasteable maxlength='1500'  style='width: 95%'  class='clsChecklistRem' data-slno='" + HtmlEnc(dtr("RCN_SLNO")) + "'  value='" + HtmlEnc(dtr("RCC_MANNITOLREMARK")) + "'  /></td>"
                        PHpt = PHpt & " </tr>"
                    End If
                    ' The doctor and nurse rows are written for every data row, not once per
                    ' group. Their data-Type values DocName and NurName are the Type values
                    ' LoadAjax switches on. The Prslno, Pdcode and Itemslno attributes hold the
                    ' keys that EnterDetails reads back.
                    PHpt = PHpt & " <tr>"
                    PHpt = PHpt & "     <td> Doctor Name</td> <td>:</td> <td colspan='4'><input type='text' id='txtDocName" & contCnt & "' value='" & HtmlEnc(dtr("Doc_Name")) & "' "
                    PHpt = PHpt & "          data-Code= '" & HtmlEnc(dtr("Prc_Raddocode")) & "' data-Type='DocName' data-ptno='" & HtmlEnc(dtr("Pt_No")) & "' "
                    PHpt = PHpt & "          data-Prslno='" + HtmlEnc(dtr("Pr_Slno")) + "' "
                    PHpt = PHpt & "          data-Pdcode='" + HtmlEnc(dtr("Pd_Code")) + "' "
                    PHpt = PHpt & "          data-Itemslno='" + HtmlEnc(dtr("Prn_Itemslno")) + "' "
                    PHpt = PHpt & "          runat='server' />"
                    PHpt = PHpt & "     </td>"
                    PHpt = PHpt & " </tr>"
                    PHpt = PHpt & " <tr>"
                    PHpt = PHpt & "     <td> Nurse Name</td> <td>:</td> <td colspan='4'><input type='text' id='txtNurName" & contCnt & "' value='" & HtmlEnc(dtr("Nur_Name")) & "' "
                    PHpt = PHpt & "          data-Code= '" & HtmlEnc(dtr("Prc_RadNurcode")) & "' data-Type='NurName' data-ptno='" & HtmlEnc(dtr("Pt_No")) & "' "
                    PHpt = PHpt & "          data-Prslno='" + HtmlEnc(dtr("Pr_Slno")) + "' "
                    PHpt = PHpt & "          data-Pdcode='" + HtmlEnc(dtr("Pd_Code")) + "' "
                    PHpt = PHpt & "          data-Itemslno='" + HtmlEnc(dtr("Prn_Itemslno")) + "' "
                    PHpt = PHpt & "          runat='server' />"
                    PHpt = PHpt & "     </td>"
                    PHpt = PHpt & " </tr>"
                    ' This is updated only after both blocks, so the next row is compared with
                    ' this row's group.
                    prevPdCode = dtr("PD_CODE")
                Next
                PHpt = PHpt & "</tbody></table>"
                res = PHpt
            Else

                PHpt = "Checklist Not Found"
                res = PHpt

            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' An empty string marks a failure, distinct from the "Checklist Not Found" text used
            ' for no rows.
            res = ""
        End Try
        Return res

    End Function
#End Region

#Region "AjaxFill Details"
    ''' <summary>
    ''' This returns an HTML list of name suggestions for the doctor or nurse box named by Type.
    ''' Ctrl is echoed into each onclick so the client knows which input to fill. An unknown Type,
    ''' or no matching rows, returns an empty string. An expired session returns a one-item list
    ''' carrying the message instead.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function LoadAjax(paramData As Dictionary(Of String, String)) As String
        Dim ret As String
        Dim stbAdd As New StringBuilder
        Dim dt As New DataTable

        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                stbAdd.AppendLine("<Ul>")
                stbAdd.AppendLine("<li><a><span style='color:red'>Session Expired</span></a><li>")
                stbAdd.AppendLine("</Ul>")
                ret = stbAdd.ToString
                ' ret is already set here, so jumping to FunEnd skips only the list building and
                ' returns the session message.
                GoTo FunEnd
            End If
            stbAdd.Append("")

            Dim sType = paramData("Type")
            Dim sAddTxt = ""
            If sType = "DocName" Then
                Dim bll As New CssdBLL
                dt = bll.GetDoctorsForRadiology(paramData("sFilter"))
                If dt.Rows.Count > 0 Then
                    stbAdd.AppendLine("<Ul>")
                    For Each dr As DataRow In dt.Rows
                        ' Each doctor item passes the name and DO_CODE to InsertRadiologist and
                        ' shows the name with the typed filter highlighted.
                        stbAdd.AppendLine("<li><a href='javascript:void(0)' onclick=""javascript:InsertRadiologist('" & JsArg(dr("DOC_NAME")) & "','" & JsArg(dr("DO_CODE")) & "','" & JsArg(paramData("Ctrl")) & "');"">" & HighlightMatch(dr("DOC_NAME").ToString, paramData("sFilter")) & "</a></li>")
                    Next
                    stbAdd.AppendLine("</Ul>")
                End If
            ElseIf sType = "NurName" Then
                Dim bll As New BloodBankBLL
                dt = bll.Bbank_Nurse(paramData("sFilter"))
                If dt.Rows.Count > 0 Then
                    stbAdd.AppendLine("<Ul>")
                    For Each dr As DataRow In dt.Rows
                        ' For nurses, Nr_Slno is passed as the code that InsertNurse receives.
                        stbAdd.AppendLine("<li><a href='javascript:void(0)' onclick=""javascript:InsertNurse('" & JsArg(dr("Nr_Name")) & "','" & JsArg(dr("Nr_Slno")) & "','" & JsArg(paramData("Ctrl")) & "');"">" & HighlightMatch(dr("Nr_Name").ToString, paramData("sFilter")) & "</a></li>")
                    Next
                    stbAdd.AppendLine("</Ul>")
                End If
            End If
            ret = stbAdd.ToString
FunEnd:
        Catch ex As Exception
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' On failure, the caller receives this plain text in place of list markup.
            ret = "Error Happens"
        End Try
        Return ret
    End Function
#End Region

#Region "EnterDetails"
    ''' <summary>
    ''' This parses two "~"-separated record strings into request and remark lists, then saves both
    ''' in one UpdateRequestDetails call. A Boolean result becomes "Success" or "Failure", and any
    ''' other returned value is passed through. Every record is parsed before the save, so one
    ''' malformed record stops the whole save and returns "Error".
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function EnterDetails(paramData As Dictionary(Of String, String)) As String
        Dim result As String
        Dim _genFun As New GenFunction
        Dim ptrequestList As New List(Of PendingDetailsDto)

        Try
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                Return "Session Expired"
            End If
            Dim billdet As String = paramData("billDetail").ToString
            Dim billdetList() As String
            Dim arrstr As New ArrayList
            ' Empty pieces, such as those from a leading or trailing "~", are dropped, so the
            ' Substring below never sees an empty string.
            billdetList = billdet.Split("~")
            For Each billD As String In billdetList
                If billD <> "" Then
                    arrstr.Add(billD)
                End If
            Next
            For Each ar In arrstr
                ' One leading comma is removed, then fields 1 to 8 are read and field 0 is
                ' ignored. Example: "x,DocA,D1,NurB,N1,P9,PD3,12,2" gives Doc_Name DocA, Do_Code
                ' D1, Nur_Name NurB, Nur_Code N1, Pt_No P9, Pd_Code PD3, Pr_Slno 12 and Item_Slno
                ' 2. A comma inside a value shifts every later field, and fewer than nine fields
                ' throws.
                Dim firstS As String = ar.ToString.Substring(0, 1)
                If firstS = "," Then
                    ar = ar.ToString.Remove(0, 1)
                End If
                Dim strArr() As String = ar.Split(",")
                Dim ptDet As New PendingDetailsDto
                ptDet.Doc_Name = strArr(1)
                ptDet.Do_Code = strArr(2)
                ptDet.Nur_Name = strArr(3)
                ptDet.Nur_Code = strArr(4)
                ptDet.Pt_No = strArr(5)
                ptDet.Pd_Code = strArr(6)
                ptDet.Pr_Slno = strArr(7)
                ptDet.Item_Slno = strArr(8)
                ptrequestList.Add(ptDet)
            Next
            'remarks
            Dim rembillList As New List(Of ChecklistRemarks)
            Dim billremark As String = paramData("RemarkDetail").ToString
            Dim remdetList() As String
            Dim arrRemstr As New ArrayList
            remdetList = billremark.Split("~")
            For Each remDta As String In remdetList
                If remDta <> "" Then
                    arrRemstr.Add(remDta)
                End If
            Next
            For Each ar In arrRemstr
                ' Remark records are read as RCN_SLNO followed by the plain, IV, rectal, oral and
                ' mannitol remarks, the same order in which LoadChecklist lays out the rows.
                ' Apostrophes are removed from every remark before saving.
                Dim firstS As String = ar.ToString.Substring(0, 1)
                If firstS = "," Then
                    ar = ar.ToString.Remove(0, 1)
                End If
                Dim strArr() As String = ar.Split(",")
                Dim checkRem As New ChecklistRemarks
                checkRem.RCN_SLNO = strArr(0)
                checkRem.RCC_PLAINREMARK = strArr(1).Replace("'", "")
                checkRem.RCC_IVCONTRASTREMARK = strArr(2).Replace("'", "")
                checkRem.RCC_RECTALCONTRASTREMARK = strArr(3).Replace("'", "")
                checkRem.RCC_ORALCONTRASTREMARK = strArr(4).Replace("'", "")
                checkRem.RCC_MANNITOLREMARK = strArr(5).Replace("'", "")
                rembillList.Add(checkRem)
            Next
            Dim retv As Object

            ' Both lists go to the business layer together, so request details and remarks are
            ' saved by the same call.
            retv = New RadiologyBLL().UpdateRequestDetails(ptrequestList, rembillList)
            ' A Boolean is mapped to fixed words; any other returned value, such as a message,
            ' reaches the client as is.
            If TypeOf (retv) Is Boolean Then
                If retv Then result = "Success" Else result = "Failure"
            Else
                result = retv
            End If

        Catch ex As Exception
            ' Parse errors and save errors both end here and return the single word "Error".
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            result = "Error"
        End Try
        Return result
    End Function
#End Region

End Class
