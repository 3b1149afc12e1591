Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class radiology_radiologypendingrequisition_aspx
        Inherits Global.Radiology_RadiologyPendingRequisition
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Radiology/RadiologyPendingRequisition.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(7) As String
                dependencies(0) = "~/Radiology/RadiologyPendingRequisition.aspx"
                dependencies(1) = "~/Radiology/RadiologyMaster.master"
                dependencies(2) = "~/Radiology/RadiologyMaster.master.vb"
                dependencies(3) = "~/UIComponents/Alerts.ascx"
                dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
                dependencies(5) = "~/UIComponents/ToolBar.ascx"
                dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
                dependencies(7) = "~/Radiology/RadiologyPendingRequisition.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(__ctrl As Control)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        Private Sub __RenderContent1(__w As HtmlTextWriter, parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 2985, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("EdnType")))
            Me.WriteUTF8ResourceString(__w, 2985, 2480, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("EdnType")))
            Me.WriteUTF8ResourceString(__w, 5465, 283, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            divLoadMessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBlvvip() As Label
            Dim ctrl As New Label()
            LBlvvip = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 18px;")
            ctrl.ID = "LBlvvip"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLvip() As Label
            Dim ctrl As New Label()
            LBLvip = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 18px;")
            ctrl.ID = "LBLvip"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLhp() As Label
            Dim ctrl As New Label()
            LBLhp = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 18px;")
            ctrl.ID = "LBLhp"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLip() As Label
            Dim ctrl As New Label()
            LBLip = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 18px;")
            ctrl.ID = "LBLip"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLop() As Label
            Dim ctrl As New Label()
            LBLop = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 18px;")
            ctrl.ID = "LBLop"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLemergency() As Label
            Dim ctrl As New Label()
            LBLemergency = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 18px;")
            ctrl.ID = "LBLemergency"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLtotal() As Label
            Dim ctrl As New Label()
            LBLtotal = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-weight: bold; font-size: 18px;")
            ctrl.ID = "LBLtotal"
            ctrl.Text = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFromDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtFromDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFromDate"
            ctrl.Name = "txtFromDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;" & vbCrLf & "                    margin-left: 5px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtToDate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtToDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtToDate"
            ctrl.Name = "txtToDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70px;" & vbCrLf & "                    margin-left: 5px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCmbCategory() As DropDownList
            Dim ctrl As New DropDownList()
            CmbCategory = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CmbCategory"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim item As New ListItem()
            item.Value = ""
            item.Text = "All"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As ListItem
            Dim item As New ListItem()
            item.Value = "O"
            item.Text = "OP"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ListItem
            Dim item As New ListItem()
            item.Value = "I"
            item.Text = "IP"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(__ctrl As ListItemCollection)
            Dim itemAll As ListItem = __BuildControl__control5()
            __ctrl.Add(itemAll)
            Dim itemOP As ListItem = __BuildControl__control6()
            __ctrl.Add(itemOP)
            Dim itemIP As ListItem = __BuildControl__control7()
            __ctrl.Add(itemIP)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlType() As DropDownList
            Dim ctrl As New DropDownList()
            ddlType = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlType"
            CType(ctrl, IAttributeAccessor).SetAttribute("name", "ddlType")
            __BuildControl__control4(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnSearch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Search [Alt+R]"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "3")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSelection() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            DivSelection = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivSelection"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; left: 22%; width: 60%; margin-top: -37px")
            Dim fromDate As HtmlInputText
            Dim toDate As HtmlInputText
            Dim category As DropDownList
            Dim type As DropDownList
            Dim search As HtmlInputButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold; color: Black"">From</span>" & vbCrLf & "                "))
            fromDate = __BuildControltxtFromDate()
            parser.AddParsedSubObject(fromDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold; color: Black"">To</span>" & vbCrLf & "                "))
            toDate = __BuildControltxtToDate()
            parser.AddParsedSubObject(toDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold; color: Black"">Category</span>" & vbCrLf & "                "))
            category = __BuildControlCmbCategory()
            parser.AddParsedSubObject(category)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id=""Span1"" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold; color: Black"">Type</span>" & vbCrLf & "                "))
            type = __BuildControlddlType()
            parser.AddParsedSubObject(type)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            search = __BuildControlbtnSearch()
            parser.AddParsedSubObject(search)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5748, 1273, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            <tr>" & vbCrLf & "                                <td style=""width: 2%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 5%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 8%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(3, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control10
            Return literal
        End Function

        Public Sub __DataBind__control10(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("SlNo"), CultureInfo.CurrentCulture))
            Dim dateFunctions As New GenFunction()
            target.SetDataBoundString(1, Convert.ToString(dateFunctions.GetDateString(CDate(Container.DataItem("DT")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPTNo"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control11
            Return ctrl
        End Function

        Public Sub __DataBinding__control11(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIPNO"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control12
            Return ctrl
        End Function

        Public Sub __DataBinding__control12(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IP_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPkcode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control13
            Return ctrl
        End Function

        Public Sub __DataBinding__control13(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Pk_Code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPkname"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control14
            Return ctrl
        End Function

        Public Sub __DataBinding__control14(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Pkc_Desc"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPtctype"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control15
            Return ctrl
        End Function

        Public Sub __DataBinding__control15(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Ptc_Type"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidPrslno"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control16
            Return ctrl
        End Function

        Public Sub __DataBinding__control16(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Key_Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td title=""")
            literal.SetStaticString(1, """" & vbCrLf & "                                    style=""width: 15%;"">" & vbCrLf & "                                    <span class=""spnPatientName"" style=""white-space: nowrap; font-weight: bold;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(2, vbCrLf & "                                    </span>" & vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control17
            Return literal
        End Function

        Public Sub __DataBind__control17(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Replace(CStr(Eval("SAC_ALIAS") + "." + Eval("PTC_PTNAME")), "..", "."), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Replace(CStr(Eval("SAC_ALIAS") + "." + Eval("PTC_PTNAME")), "..", "."), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPatientName"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_PTNAME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSACode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
            Return ctrl
        End Function

        Public Sub __DataBinding__control19(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("SA_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(2, vbCrLf & "                                    /" & vbCrLf & "                                    ")
            literal.SetStaticString(3, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control20
            Return literal
        End Function

        Public Sub __DataBind__control20(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            Dim dateFunctions As New GenFunction()
            target.SetDataBoundString(0, Convert.ToString(dateFunctions.GetDateString(CDate(Container.DataItem("PTD_DOB")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("PTN_YEARAGE"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("GENDER"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGender"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
            Return ctrl
        End Function

        Public Sub __DataBinding__control21(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("GENDER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td title=""")
            literal.SetStaticString(1, """ style=""width: 7%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(2, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control22
            Return literal
        End Function

        Public Sub __DataBind__control22(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_MOBILE"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(TrimString(Container.DataItem("PTC_MOBILE"), 10), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMobile"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_MOBILE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td title="" ")
            literal.SetStaticString(1, """ class=""ClsRadPendEmail"" style=""width: 8%;display:none;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(2, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control24
            Return literal
        End Function

        Public Sub __DataBind__control24(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_EMAIL"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(TrimString(Container.DataItem("PTC_EMAIL"), 15), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnEmail"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_EMAIL"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(7, 6)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td title="" ")
            literal.SetStaticString(1, """ style=""width: 7%;"">" & vbCrLf & "                                    <span class=""spnPatientName"" style=""white-space: nowrap; max-width: 100px;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(2, vbCrLf & "                                    </span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 15%;"" class=""ClsRadPendRemarks"" title="" ")
            literal.SetStaticString(3, """ >" & vbCrLf & "                                    <span class=""spnPatientName"" style=""white-space: nowrap; max-width: 150px;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(4, vbCrLf & "                                    </span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;display:none;"" class=""ClsRadPendAddr"" title=""")
            literal.SetStaticString(5, """>" & vbCrLf & "                                    ")
            literal.SetStaticString(6, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control26
            Return literal
        End Function

        Public Sub __DataBind__control26(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PROCDESC"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PROCDESC"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Remarks").ToString(), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Remarks").ToString(), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_LOADD1") + IIf(IsDBNull(Container.DataItem("PTC_LOADD2")), "", ", " + Container.DataItem("PTC_LOADD2")), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(TrimString(Container.DataItem("PTC_LOADD1") + IIf(IsDBNull(Container.DataItem("PTC_LOADD2")), "", ", " + Container.DataItem("PTC_LOADD2")), 25), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnAddress"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PTC_LOADD1") + IIf(IsDBNull(Container.DataItem("PTC_LOADD2")), "", ", " + Container.DataItem("PTC_LOADD2")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(6, 5)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 4%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 7%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(2, vbCrLf & "                                    ")
            literal.SetStaticString(3, vbCrLf & "                                    ")
            literal.SetStaticString(4, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 14%;"">" & vbCrLf & "                                    ")
            literal.SetStaticString(5, vbCrLf & "                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control28
            Return literal
        End Function

        Public Sub __DataBind__control28(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("IP_NO").ToString().Trim() <> "", "IP", "OP"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("bdc_no").ToString(), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("IP_NO").ToString().Trim() <> "", "/", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("nsc_desc").ToString(), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(sender As Object, e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(10, 9)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 1%;"" class=""PToolClick"">" & vbCrLf & "                                    <img src=""../Img/concent.png"" id=""btnChecklist"" alt=""eGFR"" class='NewButton btnChecklist'" & vbCrLf & "                                        title='Checklist' data-ptno='")
            literal.SetStaticString(1, "' data-vscslno='")
            literal.SetStaticString(2, "'" & vbCrLf & "                                        data-ipno='")
            literal.SetStaticString(3, "' data-docode='")
            literal.SetStaticString(4, "'" & vbCrLf & "                                        data-prslno='")
            literal.SetStaticString(5, "' data-visitdate='")
            literal.SetStaticString(6, "'" & vbCrLf & "                                        style=""margin-top: 2px; margin-left: 10px; display: inline; padding: 1px; height: 14px;"" />" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 1%;"" class=""PToolClick"">" & vbCrLf & "                                    <img src=""../img/view.png"" id=""btneGFR"" alt=""eGFR"" class='NewButton btneGFR' title='eGFR Result view'" & vbCrLf & "                                        data-ptno='")
            literal.SetStaticString(7, "' style=""margin-top: 2px; margin-left: 10px;" & vbCrLf & "                                        display: inline; padding: 1px; height: 14px;"" />" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 1%;"" class=""PToolClick"">" & vbCrLf & "                                    <img src='../img/TreatmentSum.png' id=""btnTrSummary"" alt=""Treatment Summary"" class='NewButton btnTrSummary'" & vbCrLf & "                                        title='Treatment Summary' data-ptno='")
            literal.SetStaticString(8, "' style=""margin-top: 2px;" & vbCrLf & "                                        margin-left: 10px; display: inline; padding: 1px; height: 14px;"" />" & vbCrLf & "                                </td>                                " & vbCrLf & "                                    <td>                                        " & vbCrLf & "                                        ")
            literal.SetStaticString(9, vbCrLf & "                                    </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control30
            Return literal
        End Function

        Public Sub __DataBind__control30(sender As Object, e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("Visit_slno"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("ip_no"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(Container.DataItem("DO_CODE"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(Container.DataItem("Key_Slno"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(CDate(Container.DataItem("dt")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, Convert.ToString(Container.DataItem("PT_NO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, Convert.ToString(IIf(Container.DataItem("Priority") = "High", "<img src='../img/Priority03.png'  style='width:20px;vertical-align: bottom;'  title='High Priority' />", ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control10()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            Dim hdnPTNo As HtmlInputHidden = __BuildControl__control11()
            parser.AddParsedSubObject(hdnPTNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim hdnIPNO As HtmlInputHidden = __BuildControl__control12()
            parser.AddParsedSubObject(hdnIPNO)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim hidPkcode As HtmlInputHidden = __BuildControl__control13()
            parser.AddParsedSubObject(hidPkcode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim hidPkname As HtmlInputHidden = __BuildControl__control14()
            parser.AddParsedSubObject(hidPkname)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim hidPtctype As HtmlInputHidden = __BuildControl__control15()
            parser.AddParsedSubObject(hidPtctype)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim hidPrslno As HtmlInputHidden = __BuildControl__control16()
            parser.AddParsedSubObject(hidPrslno)
            Dim patientNameCell As DataBoundLiteralControl = __BuildControl__control17()
            parser.AddParsedSubObject(patientNameCell)
            Dim hdnPatientName As HtmlInputHidden = __BuildControl__control18()
            parser.AddParsedSubObject(hdnPatientName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim hidSACode As HtmlInputHidden = __BuildControl__control19()
            parser.AddParsedSubObject(hidSACode)
            Dim ageCells As DataBoundLiteralControl = __BuildControl__control20()
            parser.AddParsedSubObject(ageCells)
            Dim hdnGender As HtmlInputHidden = __BuildControl__control21()
            parser.AddParsedSubObject(hdnGender)
            Dim mobileCell As DataBoundLiteralControl = __BuildControl__control22()
            parser.AddParsedSubObject(mobileCell)
            Dim hdnMobile As HtmlInputHidden = __BuildControl__control23()
            parser.AddParsedSubObject(hdnMobile)
            Dim emailCell As DataBoundLiteralControl = __BuildControl__control24()
            parser.AddParsedSubObject(emailCell)
            Dim hdnEmail As HtmlInputHidden = __BuildControl__control25()
            parser.AddParsedSubObject(hdnEmail)
            Dim procedureCells As DataBoundLiteralControl = __BuildControl__control26()
            parser.AddParsedSubObject(procedureCells)
            Dim hdnAddress As HtmlInputHidden = __BuildControl__control27()
            parser.AddParsedSubObject(hdnAddress)
            Dim opIpCells As DataBoundLiteralControl = __BuildControl__control28()
            parser.AddParsedSubObject(opIpCells)
            Dim hdnDocCode As HtmlInputHidden = __BuildControl__control29()
            parser.AddParsedSubObject(hdnDocCode)
            Dim actionCells As DataBoundLiteralControl = __BuildControl__control30()
            parser.AddParsedSubObject(actionCells)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptPendingList() As Repeater
            Dim ctrl As New Repeater()
            rptPendingList = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control31))
            ctrl.ID = "rptPendingList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(__ctrl As Control)
            Dim vvipLabel As Label
            Dim vipLabel As Label
            Dim hpLabel As Label
            Dim ipLabel As Label
            Dim opLabel As Label
            Dim emergencyLabel As Label
            Dim totalLabel As Label
            Dim selection As HtmlGenericControl
            Dim pendingList As Repeater
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7021, 126, True))
            vvipLabel = __BuildControlLBlvvip()
            parser.AddParsedSubObject(vvipLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7147, 57, True))
            vipLabel = __BuildControlLBLvip()
            parser.AddParsedSubObject(vipLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7204, 56, True))
            hpLabel = __BuildControlLBLhp()
            parser.AddParsedSubObject(hpLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7260, 56, True))
            ipLabel = __BuildControlLBLip()
            parser.AddParsedSubObject(ipLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7316, 56, True))
            opLabel = __BuildControlLBLop()
            parser.AddParsedSubObject(opLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7372, 63, True))
            emergencyLabel = __BuildControlLBLemergency()
            parser.AddParsedSubObject(emergencyLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7435, 59, True))
            totalLabel = __BuildControlLBLtotal()
            parser.AddParsedSubObject(totalLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7494, 145, True))
            selection = __BuildControlDivSelection()
            parser.AddParsedSubObject(selection)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7639, 107, True))
            pendingList = __BuildControlrptPendingList()
            parser.AddParsedSubObject(pendingList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "            </div>" & vbCrLf & "            <div id=""divSaveMessage"" style="""">" & vbCrLf & "                Data Saved." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdParameter() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdParameter = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ID = "UpdParameter"
            Dim attributes As IAttributeAccessor = TryCast(CObj(ctrl), IAttributeAccessor)
            If attributes IsNot Nothing Then attributes.SetAttribute("style", "margin-top: 0px !important;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv1() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div1 = ctrl
            ctrl.ID = "Div1"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divHeadings")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100% !important;" & vbCrLf & "            box-sizing: border-box;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7746, 86, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton1() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Button1 = ctrl
            ctrl.ID = "Button1"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "Clear"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton btnCheckListClear")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80px; display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton2() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Button2 = ctrl
            ctrl.ID = "Button2"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "OK"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton btnCheckListOK")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivRadChecklist() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divRadChecklist = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divRadChecklist"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; z-index: 100;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divRadChecklist LGBorder ")
            Dim heading As HtmlGenericControl
            Dim clearButton As HtmlInputButton
            Dim okButton As HtmlInputButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            heading = __BuildControlDiv1()
            parser.AddParsedSubObject(heading)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7832, 128, True))
            clearButton = __BuildControlButton1()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            okButton = __BuildControlButton2()
            parser.AddParsedSubObject(okButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(__ctrl As Control)
            Dim loadMessage As UpdateProgress
            Dim parameterPanel As UpdatePanel
            Dim checklist As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            loadMessage = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parameterPanel = __BuildControlUpdParameter()
            parser.AddParsedSubObject(parameterPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            checklist = __BuildControldivRadChecklist()
            parser.AddParsedSubObject(checklist)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divOverlayAdvice"" class=""ui-widget-overlay ui-front"" style=""display: none;" & vbCrLf & "        z-index: 91;"">" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As radiology_radiologypendingrequisition_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/Radiology/RadiologyMaster.master"
            InitializeCulture()
            AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1851423659
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
