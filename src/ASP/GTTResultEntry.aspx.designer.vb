Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class labresult_gttresultentry_aspx
        Inherits Global.LabResult_GTTResultEntry

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/LabResult/GTTResultEntry.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/LabResult/GTTResultEntry.aspx"
                dependencies(1) = "~/LabResult/GTTResultEntry.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim meta As New HtmlMeta()
            Dim attributes As IAttributeAccessor = meta
            attributes.SetAttribute("http-equiv", "Content-Type")
            meta.Content = "text/html; charset=utf-8"
            Return meta
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Patient Message"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery.datetimepicker.css"
            Dim attributes As IAttributeAccessor = link
            attributes.SetAttribute("rel", "stylesheet")
            attributes.SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(meta)
            Dim title As HtmlTitle = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            Dim styleLink As HtmlLink = __BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            Dim patientRecordLink As HtmlLink = __BuildControl__control6()
            parser.AddParsedSubObject(patientRecordLink)
            Dim nsStyleLink As HtmlLink = __BuildControl__control7()
            parser.AddParsedSubObject(nsStyleLink)
            Dim jqueryUiLink As HtmlLink = __BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            Dim datePickerLink As HtmlLink = __BuildControl__control9()
            parser.AddParsedSubObject(datePickerLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 12382, True))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim progress As New UpdateProgress()
            divLoadMessage = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidpdcode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidpdcode = hidden
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidpdcode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPtno() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivPtno = div
            div.TemplateControl = Me
            div.ID = "DivPtno"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPatientName() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivPatientName = div
            div.TemplateControl = Me
            div.ID = "DivPatientName"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPtAge() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivPtAge = div
            div.TemplateControl = Me
            div.ID = "DivPtAge"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", " ")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivvip() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divvip = div
            div.TemplateControl = Me
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("class", "Legend  Vip")
            div.ID = "divvip"
            attributes.SetAttribute("style", "display:none;float:right;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl("VIP"))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivvvip() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divvvip = div
            div.TemplateControl = Me
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("class", "Legend  Vvip")
            div.ID = "divvvip"
            attributes.SetAttribute("style", "display:none;float:right;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl("VVIP"))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivBillno() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivBillno = div
            div.TemplateControl = Me
            div.ID = "DivBillno"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSampleNo() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivSampleNo = div
            div.ID = "DivSampleNo"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSample() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivSample = div
            div.TemplateControl = Me
            div.ID = "DivSample"
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                    Sample#" & vbCrLf & "                                </div>" & vbCrLf & "                                "))
            Dim sampleNo As HtmlGenericControl = __BuildControlDivSampleNo()
            parser.AddParsedSubObject(sampleNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivBillType() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivBillType = div
            div.TemplateControl = Me
            div.ID = "DivBillType"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivpatType() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivpatType = div
            div.TemplateControl = Me
            div.ID = "DivpatType"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "margin-right:2px;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivBilDate() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivBilDate = div
            div.TemplateControl = Me
            div.ID = "DivBilDate"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSampleTime() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivSampleTime = div
            div.ID = "DivSampleTime"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivElapse() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivElapse = div
            div.TemplateControl = Me
            div.ID = "DivElapse"
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                        Elapsed Time</div>" & vbCrLf & "                                    "))
            Dim sampleTime As HtmlGenericControl = __BuildControlDivSampleTime()
            parser.AddParsedSubObject(sampleTime)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivDate() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivDate = div
            div.TemplateControl = Me
            div.ID = "DivDate"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivTime() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divTime = div
            div.TemplateControl = Me
            div.ID = "divTime"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivDoctor() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivDoctor = div
            div.TemplateControl = Me
            div.ID = "DivDoctor"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("style", "")
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivworkListNo() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivworkListNo = div
            div.ID = "DivworkListNo"
            Dim attributes As IAttributeAccessor = div
            attributes.SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivworkList() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivworkList = div
            div.TemplateControl = Me
            div.ID = "DivworkList"
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                    WorkList#</div>" & vbCrLf & "                                "))
            Dim workListNo As HtmlGenericControl = __BuildControlDivworkListNo()
            parser.AddParsedSubObject(workListNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblProcName() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lblProcName = label
            label.TemplateControl = Me
            label.ID = "lblProcName"
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnMode = hidden
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hdnMode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidbmccnt() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidbmccnt = hidden
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidbmccnt"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12382, 2442, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                        <tr bgcolor=""#f0efef"">" & vbCrLf & "                            <td align=""left"" style=""width: 1%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(1, vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(2, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control14
            Return literal
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(item.DataItem("Description"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hiddesccode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
            Return hidden
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Description"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(1, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control16
            Return literal
        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("BGResult"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidBgresult"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("BGResult"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(1, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control18
            Return literal
        End Function

        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("BGUnit"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidbgunitcode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control19
            Return hidden
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("BGUnit"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(1, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control20
            Return literal
        End Function

        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("NormalValue"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidNormalvalue"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control21
            Return hidden
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("NormalValue"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(1, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control22
            Return literal
        End Function

        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("UGResult"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidugresult"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control23
            Return hidden
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("UGResult"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                ")
            literal.SetStaticString(1, vbCrLf & "                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control24
            Return literal
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("UGUnit"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidugunitcode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control25
            Return hidden
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("UGUnit"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidItemSlno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control26
            Return hidden
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidRemoved"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control27
            Return hidden
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidSaved"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control28
            Return hidden
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidgtslno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control29
            Return hidden
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Gtslno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Edit.png"
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                    margin-top: 0px;")
            button.CommandName = "EditItem"
            button.CssClass = "NewButton"
            button.ID = "imgEdit"
            button.ToolTip = "Edit Item"
            AddHandler button.DataBinding, AddressOf __DataBinding__control30
            Return button
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As ImageButton = CType(sender, ImageButton)
            Dim item As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
            button.CommandArgument = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Clear.png"
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                    margin-top: 0px;")
            button.CommandName = "DeleteItem"
            button.CssClass = "NewButton"
            button.ID = "imgDelete"
            button.ToolTip = "Delete Item"
            AddHandler button.DataBinding, AddressOf __DataBinding__control31
            Return button
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As ImageButton = CType(sender, ImageButton)
            Dim item As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
            button.CommandArgument = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim descriptionLiteral As DataBoundLiteralControl = __BuildControl__control14()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(descriptionLiteral)
            Dim descCode As HtmlInputHidden = __BuildControl__control15()
            parser.AddParsedSubObject(descCode)
            Dim bgResultLiteral As DataBoundLiteralControl = __BuildControl__control16()
            parser.AddParsedSubObject(bgResultLiteral)
            Dim bgResult As HtmlInputHidden = __BuildControl__control17()
            parser.AddParsedSubObject(bgResult)
            Dim bgUnitLiteral As DataBoundLiteralControl = __BuildControl__control18()
            parser.AddParsedSubObject(bgUnitLiteral)
            Dim bgUnitCode As HtmlInputHidden = __BuildControl__control19()
            parser.AddParsedSubObject(bgUnitCode)
            Dim normalValueLiteral As DataBoundLiteralControl = __BuildControl__control20()
            parser.AddParsedSubObject(normalValueLiteral)
            Dim normalValue As HtmlInputHidden = __BuildControl__control21()
            parser.AddParsedSubObject(normalValue)
            Dim ugResultLiteral As DataBoundLiteralControl = __BuildControl__control22()
            parser.AddParsedSubObject(ugResultLiteral)
            Dim ugResult As HtmlInputHidden = __BuildControl__control23()
            parser.AddParsedSubObject(ugResult)
            Dim ugUnitLiteral As DataBoundLiteralControl = __BuildControl__control24()
            parser.AddParsedSubObject(ugUnitLiteral)
            Dim ugUnitCode As HtmlInputHidden = __BuildControl__control25()
            parser.AddParsedSubObject(ugUnitCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 2%;"">" & vbCrLf & "                            "))
            Dim itemSlno As HtmlInputHidden = __BuildControl__control26()
            parser.AddParsedSubObject(itemSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            Dim removed As HtmlInputHidden = __BuildControl__control27()
            parser.AddParsedSubObject(removed)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              "))
            Dim saved As HtmlInputHidden = __BuildControl__control28()
            parser.AddParsedSubObject(saved)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              "))
            Dim gtSlno As HtmlInputHidden = __BuildControl__control29()
            parser.AddParsedSubObject(gtSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim editButton As ImageButton = __BuildControl__control30()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 1%;"">" & vbCrLf & "                                "))
            Dim deleteButton As ImageButton = __BuildControl__control31()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidSlno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputText
            Dim text As New HtmlInputText()
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.ID = "txtdesc"
            attributes.SetAttribute("class", "Mandatory")
            attributes.SetAttribute("style", "width: 90%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidtestdesc"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputText
            Dim text As New HtmlInputText()
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.ID = "txtBGResult"
            text.MaxLength = 20
            attributes.SetAttribute("class", "Mandatory NoVal")
            attributes.SetAttribute("style", "width: 90%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidBGResult"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputText
            Dim text As New HtmlInputText()
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.ID = "txtBGUnit"
            attributes.SetAttribute("style", "width: 90%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidbgunit"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputText
            Dim text As New HtmlInputText()
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.ID = "txtNormalValue"
            attributes.SetAttribute("class", "NoVal")
            attributes.SetAttribute("style", "width: 90%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidnormavlue"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputText
            Dim text As New HtmlInputText()
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.MaxLength = 20
            text.ID = "txtUGResult"
            attributes.SetAttribute("class", "Mandatory NoVal")
            attributes.SetAttribute("style", "width: 90%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidUGResult"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputText
            Dim text As New HtmlInputText()
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.ID = "txtUGUnit"
            attributes.SetAttribute("style", "width: 90%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidugunit"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidFootSlno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/OK.png"
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("Style", "padding: 2px")
            button.CommandName = "AddRow"
            button.TabIndex = 8S
            button.CssClass = "NewButton"
            button.ID = "imgAdd"
            button.ToolTip = "Add Item"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ImageUrl = "../Img/Clear.png"
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("Style", "padding: 2px; cursor: pointer;")
            button.CommandName = "ClearItem"
            button.CssClass = "NewButton"
            button.ID = "imgclear"
            button.ToolTip = "Clear Item"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <tr bgcolor=""#f0efef "">" & vbCrLf & "                            <td align=""center"" style=""width: 1%;"">" & vbCrLf & "                                  "))
            Dim slno As HtmlInputHidden = __BuildControl__control33()
            parser.AddParsedSubObject(slno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                "))
            Dim descText As HtmlInputText = __BuildControl__control34()
            parser.AddParsedSubObject(descText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim testDesc As HtmlInputHidden = __BuildControl__control35()
            parser.AddParsedSubObject(testDesc)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                "))
            Dim bgResultText As HtmlInputText = __BuildControl__control36()
            parser.AddParsedSubObject(bgResultText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     "))
            Dim bgResult As HtmlInputHidden = __BuildControl__control37()
            parser.AddParsedSubObject(bgResult)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                "))
            Dim bgUnitText As HtmlInputText = __BuildControl__control38()
            parser.AddParsedSubObject(bgUnitText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim bgUnit As HtmlInputHidden = __BuildControl__control39()
            parser.AddParsedSubObject(bgUnit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                "))
            Dim normalValueText As HtmlInputText = __BuildControl__control40()
            parser.AddParsedSubObject(normalValueText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim normalValue As HtmlInputHidden = __BuildControl__control41()
            parser.AddParsedSubObject(normalValue)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                "))
            Dim ugResultText As HtmlInputText = __BuildControl__control42()
            parser.AddParsedSubObject(ugResultText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            Dim ugResult As HtmlInputHidden = __BuildControl__control43()
            parser.AddParsedSubObject(ugResult)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td align=""left"" style=""width: 16%;"">" & vbCrLf & "                                "))
            Dim ugUnitText As HtmlInputText = __BuildControl__control44()
            parser.AddParsedSubObject(ugUnitText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim ugUnit As HtmlInputHidden = __BuildControl__control45()
            parser.AddParsedSubObject(ugUnit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 2%;"">" & vbCrLf & "                             "))
            Dim footSlno As HtmlInputHidden = __BuildControl__control46()
            parser.AddParsedSubObject(footSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim addButton As ImageButton = __BuildControl__control47()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 1%;"">" & vbCrLf & "                                "))
            Dim clearButton As ImageButton = __BuildControl__control48()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptItems() As Repeater
            Dim items As New Repeater()
            rptItems = items
            items.TemplateControl = Me
            items.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            items.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
            items.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32))
            items.ID = "rptItems"
            Return items
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtlabtech() As HtmlInputText
            Dim text As New HtmlInputText()
            txtlabtech = text
            text.TemplateControl = Me
            Dim attributes As IAttributeAccessor = text
            attributes.SetAttribute("type", "text")
            text.ID = "txtlabtech"
            attributes.SetAttribute("class", "Mandatory")
            attributes.SetAttribute("style", "width: 50%;")
            Return text
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidlabtechcode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidlabtechcode = hidden
            hidden.TemplateControl = Me
            Dim attributes As IAttributeAccessor = hidden
            attributes.SetAttribute("type", "hidden")
            hidden.ID = "hidlabtechcode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkhideresult() As HtmlInputCheckBox
            Dim check As New HtmlInputCheckBox()
            chkhideresult = check
            check.TemplateControl = Me
            Dim attributes As IAttributeAccessor = check
            attributes.SetAttribute("type", "checkbox")
            check.ID = "chkhideresult"
            Return check
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkprovisionalresult() As HtmlInputCheckBox
            Dim check As New HtmlInputCheckBox()
            chkprovisionalresult = check
            check.TemplateControl = Me
            Dim attributes As IAttributeAccessor = check
            attributes.SetAttribute("type", "checkbox")
            check.ID = "chkprovisionalresult"
            Return check
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblprovisional() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lblprovisional = label
            label.TemplateControl = Me
            Dim attributes As IAttributeAccessor = label
            attributes.SetAttribute("style", "font-weight: bold;")
            attributes.SetAttribute("for", "chkprovisionalresult")
            label.ID = "lblprovisional"
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Provisional Result"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnViewpreResult() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnViewpreResult = button
            button.TemplateControl = Me
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "btnViewpreResult"
            attributes.SetAttribute("style", "width:100px; height: 30px;")
            button.Value = "View Previous"
            attributes.SetAttribute("title", "Click Here To View previous entered result in  same bill")
            attributes.SetAttribute("class", "NewButton")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnSave = button
            button.TemplateControl = Me
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "btnSave"
            attributes.SetAttribute("accesskey", "S")
            attributes.SetAttribute("style", "display: block;width:100px; height: 30px;")
            button.Value = "Save [Alt+S]"
            attributes.SetAttribute("title", "Click Here To Save")
            attributes.SetAttribute("class", "NewButton  eventSave")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnPrint = button
            button.TemplateControl = Me
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "btnPrint"
            attributes.SetAttribute("style", "width:100px; height: 30px;")
            button.Value = "Print[Alt+P]"
            attributes.SetAttribute("accesskey", "P")
            attributes.SetAttribute("title", "Click Here To Print Result")
            attributes.SetAttribute("class", "NewButton eventPreview")
            button.Disabled = True
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnclose() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnclose = button
            button.TemplateControl = Me
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "button")
            button.ID = "btnclose"
            attributes.SetAttribute("accesskey", "O")
            button.Value = "Close [Alt+O]"
            attributes.SetAttribute("title", "Click Here To Close Window")
            attributes.SetAttribute("class", "NewButton eventNew")
            attributes.SetAttribute("style", "width:100px; height: 30px;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnTempSave() As HtmlInputSubmit
            Dim button As New HtmlInputSubmit()
            btnTempSave = button
            button.TemplateControl = Me
            button.ID = "btnTempSave"
            Dim attributes As IAttributeAccessor = button
            attributes.SetAttribute("type", "submit")
            attributes.SetAttribute("style", "height: 30px; width: 100px;display :none ")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          <div id=""SummaryDiv"" style=""width:100%; padding:3px;margin-top: 37px;box-sizing:border-box;"" >" & vbCrLf & "              " & vbCrLf & "                "))
            Dim pdCode As HtmlInputHidden = __BuildControlhidpdcode()
            parser.AddParsedSubObject(pdCode)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14824, 451, True))
            Dim ptNo As HtmlGenericControl = __BuildControlDivPtno()
            parser.AddParsedSubObject(ptNo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15275, 279, True))
            Dim patientName As HtmlGenericControl = __BuildControlDivPatientName()
            parser.AddParsedSubObject(patientName)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15554, 274, True))
            Dim ptAge As HtmlGenericControl = __BuildControlDivPtAge()
            parser.AddParsedSubObject(ptAge)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
            Dim vip As HtmlGenericControl = __BuildControldivvip()
            parser.AddParsedSubObject(vip)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim vvip As HtmlGenericControl = __BuildControldivvvip()
            parser.AddParsedSubObject(vvip)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15828, 344, True))
            Dim billNo As HtmlGenericControl = __BuildControlDivBillno()
            parser.AddParsedSubObject(billNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              " & vbCrLf & "                            </td>" & vbCrLf & "                              <td>" & vbCrLf & "                               "))
            Dim sample As HtmlGenericControl = __BuildControlDivSample()
            parser.AddParsedSubObject(sample)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                              <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                    Bill Type</div>" & vbCrLf & "                                "))
            Dim billType As HtmlGenericControl = __BuildControlDivBillType()
            parser.AddParsedSubObject(billType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                   "))
            Dim patType As HtmlGenericControl = __BuildControlDivpatType()
            parser.AddParsedSubObject(patType)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16172, 308, True))
            Dim billDate As HtmlGenericControl = __BuildControlDivBilDate()
            parser.AddParsedSubObject(billDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         " & vbCrLf & "                            </td>" & vbCrLf & "                              <td>" & vbCrLf & "                                "))
            Dim elapse As HtmlGenericControl = __BuildControlDivElapse()
            parser.AddParsedSubObject(elapse)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16480, 257, True))
            Dim sampleDate As HtmlGenericControl = __BuildControlDivDate()
            parser.AddParsedSubObject(sampleDate)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16737, 370, True))
            Dim sampleTime As HtmlGenericControl = __BuildControldivTime()
            parser.AddParsedSubObject(sampleTime)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                             <td>" & vbCrLf & "                               <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                    Doctor</div>" & vbCrLf & "                                "))
            Dim doctor As HtmlGenericControl = __BuildControlDivDoctor()
            parser.AddParsedSubObject(doctor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                              <td>" & vbCrLf & "                                "))
            Dim workList As HtmlGenericControl = __BuildControlDivworkList()
            parser.AddParsedSubObject(workList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17107, 809, True))
            Dim procName As HtmlGenericControl = __BuildControllblProcName()
            parser.AddParsedSubObject(procName)
            parser.AddParsedSubObject(New LiteralControl("                         " & vbCrLf & "                    </h1>" & vbCrLf & "                "))
            Dim mode As HtmlInputHidden = __BuildControlhdnMode()
            parser.AddParsedSubObject(mode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            Dim bmcCount As HtmlInputHidden = __BuildControlhidbmccnt()
            parser.AddParsedSubObject(bmcCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim items As Repeater = __BuildControlrptItems()
            parser.AddParsedSubObject(items)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17916, 482, True))
            Dim labTech As HtmlInputText = __BuildControltxtlabtech()
            parser.AddParsedSubObject(labTech)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim labTechCode As HtmlInputHidden = __BuildControlhidlabtechcode()
            parser.AddParsedSubObject(labTechCode)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18398, 569, True))
            Dim hideResult As HtmlInputCheckBox = __BuildControlchkhideresult()
            parser.AddParsedSubObject(hideResult)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;<label style=""font-weight: bold;"" for=""chkhideresult"">Hide Result</label>" & vbCrLf & "                          "))
            Dim provisionalResult As HtmlInputCheckBox = __BuildControlchkprovisionalresult()
            parser.AddParsedSubObject(provisionalResult)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            Dim provisionalLabel As HtmlGenericControl = __BuildControllblprovisional()
            parser.AddParsedSubObject(provisionalLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18967, 282, True))
            Dim viewPrevious As HtmlInputButton = __BuildControlbtnViewpreResult()
            parser.AddParsedSubObject(viewPrevious)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                 "))
            Dim save As HtmlInputButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(save)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & " "))
            Dim print As HtmlInputButton = __BuildControlbtnPrint()
            parser.AddParsedSubObject(print)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                   "))
            Dim closeButton As HtmlInputButton = __BuildControlbtnclose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            Dim tempSave As HtmlInputSubmit = __BuildControlbtnTempSave()
            parser.AddParsedSubObject(tempSave)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                 " & vbCrLf & "                </div>" & vbCrLf & "                          </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnTempSave"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = __BuildControl__control50()
            __ctrl.Add(trigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdMessage() As UpdatePanel
            Dim panel As New UpdatePanel()
            updMessage = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            panel.ID = "updMessage"
            __BuildControl__control49(panel.Triggers)
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDischargeRequest() As HtmlForm
            Dim form As New HtmlForm()
            DischargeRequest = form
            form.ID = "DischargeRequest"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim manager As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            Dim progress As UpdateProgress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19249, 309, True))
            Dim panel As UpdatePanel = __BuildControlupdMessage()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As labresult_gttresultentry_aspx)
            __ctrl.EnableEventValidation = False
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = __BuildControlDischargeRequest()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1988946002
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
