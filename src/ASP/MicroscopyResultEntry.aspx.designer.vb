Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class labresult_microscopyresultentry_aspx
        Inherits Global.LabResult_MicroscopyResultEntry

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/LabResult/MicroscopyResultEntry.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/LabResult/MicroscopyResultEntry.aspx"
                dependencies(1) = "~/LabResult/MicroscopyResultEntry.aspx.vb"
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
            Dim ctl As New HtmlMeta()
            CType(ctl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            ctl.Content = "text/html; charset=utf-8"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim ctl As New HtmlTitle()
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl("Result Entry Microscopy"))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctl As New HtmlLink()
            ctl.Href = "../css/EMRStyle.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctl As New HtmlLink()
            ctl.Href = "../css/EMRPatientRecord.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctl As New HtmlLink()
            ctl.Href = "../css/NSStyle.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctl As New HtmlLink()
            ctl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctl As New HtmlLink()
            ctl.Href = "../CSS/jquery.datetimepicker.css"
            CType(ctl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctl As New HtmlHead("head")
            Dim meta As HtmlMeta = Me.__BuildControl__control3()
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(meta)
            Dim title As HtmlTitle = Me.__BuildControl__control4()
            parser.AddParsedSubObject(title)
            Dim styleLink As HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            Dim patientRecordLink As HtmlLink = Me.__BuildControl__control6()
            parser.AddParsedSubObject(patientRecordLink)
            Dim nsStyleLink As HtmlLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(nsStyleLink)
            Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            Dim dateTimePickerLink As HtmlLink = Me.__BuildControl__control9()
            parser.AddParsedSubObject(dateTimePickerLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 11401, True))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctl As New ScriptManager()
            ScriptManager1 = ctl
            ctl.ID = "ScriptManager1"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctl As New UpdateProgress()
            divLoadMessage = ctl
            ctl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctl.ID = "divLoadMessage"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPatientNo() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivPatientNo = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivPatientNo"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPatientName() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivPatientName = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivPatientName"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPtAge() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivPtAge = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivPtAge"
            CType(ctl, IAttributeAccessor).SetAttribute("style", " ")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivvip() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            divvip = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("class", "Legend  Vip")
            ctl.ID = "divvip"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    VIP"))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivvvip() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            divvvip = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("class", "Legend  Vvip")
            ctl.ID = "divvvip"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    VVIP"))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivBillNo() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivBillNo = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivBillNo"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSampleNo() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivSampleNo = ctl
            ctl.ID = "DivSampleNo"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSample() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivSample = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivSample"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                        Sample#</div>" & vbCrLf & "                                    "))
            Dim sampleNo As HtmlGenericControl = Me.__BuildControlDivSampleNo()
            parser.AddParsedSubObject(sampleNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivBillDate() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivBillDate = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivBillDate"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivpatType() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivpatType = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivpatType"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "margin-right: 2px;")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivHospitalName() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivHospitalName = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivHospitalName"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivDocName() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivDocName = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivDocName"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivworkListNo() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivworkListNo = ctl
            ctl.ID = "DivworkListNo"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivworkList() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivworkList = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivworkList"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                        WorkList#</div>" & vbCrLf & "                                    "))
            Dim workListNo As HtmlGenericControl = Me.__BuildControlDivworkListNo()
            parser.AddParsedSubObject(workListNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivSampleTime() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivSampleTime = ctl
            ctl.ID = "DivSampleTime"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivElapse() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("div")
            DivElapse = ctl
            ctl.TemplateControl = Me
            ctl.ID = "DivElapse"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                        Elapsed Time</div>" & vbCrLf & "                                    "))
            Dim sampleTime As HtmlGenericControl = Me.__BuildControlDivSampleTime()
            parser.AddParsedSubObject(sampleTime)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hdnMode = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hdnMode"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidbmccnt() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidbmccnt = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidbmccnt"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidpdcode() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidpdcode = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidpdcode"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidpdsubcode() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidpdsubcode = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidpdsubcode"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidMicroSlno() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidMicroSlno = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidMicroSlno"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidbmcslno() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidbmcslno = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidbmcslno"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblProcedure() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("label")
            lblProcedure = ctl
            ctl.TemplateControl = Me
            ctl.ID = "lblProcedure"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtlabno() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtlabno = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtlabno"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            ctl.MaxLength = 10
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtdateofcollection() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtdateofcollection = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtdateofcollection"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtspecname() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtspecname = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtspecname"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidspeccode() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidspeccode = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidspeccode"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtsite() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtsite = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtsite"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            ctl.MaxLength = 50
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtclinicaldata() As HtmlTextArea
            Dim ctl As New HtmlTextArea()
            txtclinicaldata = ctl
            ctl.TemplateControl = Me
            ctl.ID = "txtclinicaldata"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "resize: none; width: 100%;")
            CType(ctl, IAttributeAccessor).SetAttribute("maxlength", "2500")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtprovisionaldiagnosis() As HtmlTextArea
            Dim ctl As New HtmlTextArea()
            txtprovisionaldiagnosis = ctl
            ctl.TemplateControl = Me
            ctl.ID = "txtprovisionaldiagnosis"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "resize: none; width: 100%;")
            CType(ctl, IAttributeAccessor).SetAttribute("maxlength", "2500")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtCdaterec() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtCdaterec = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtCdaterec"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPDaterec() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtPDaterec = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtPDaterec"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtprovisionalreport() As HtmlTextArea
            Dim ctl As New HtmlTextArea()
            txtprovisionalreport = ctl
            ctl.TemplateControl = Me
            ctl.ID = "txtprovisionalreport"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "resize: none; width: 100%;")
            CType(ctl, IAttributeAccessor).SetAttribute("maxlength", "2000")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtfinalreport() As HtmlTextArea
            Dim ctl As New HtmlTextArea()
            txtfinalreport = ctl
            ctl.TemplateControl = Me
            ctl.ID = "txtfinalreport"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "resize: none; width: 100%;")
            CType(ctl, IAttributeAccessor).SetAttribute("maxlength", "2000")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtopinion() As HtmlTextArea
            Dim ctl As New HtmlTextArea()
            txtopinion = ctl
            ctl.TemplateControl = Me
            ctl.ID = "txtopinion"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "resize: none; width: 49%;")
            CType(ctl, IAttributeAccessor).SetAttribute("maxlength", "2000")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtlabtech() As HtmlInputText
            Dim ctl As New HtmlInputText()
            txtlabtech = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtlabtech"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 35%;")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidlabtechcode() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            hidlabtechcode = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctl.ID = "hidlabtechcode"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11401, 1204, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim ctl As New DataBoundLiteralControl(2, 1)
            ctl.TemplateControl = Me
            ctl.SetStaticString(0, vbCrLf & "                            <tr>" & vbCrLf & "                                  <td style=""text-align:left"">" & vbCrLf & "                                    ")
            ctl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBind__control14
            Return ctl
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("AntbioticsName"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidantibioticsnames"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control15
            Return ctl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("AntbioticsName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidantibioticscodes"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control16
            Return ctl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("AntbioticsCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim ctl As New DataBoundLiteralControl(2, 1)
            ctl.TemplateControl = Me
            ctl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align:left"">" & vbCrLf & "                                    ")
            ctl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBind__control17
            Return ctl
        End Function

        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("Doze"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hiddoze"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Doze"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim ctl As New DataBoundLiteralControl(2, 1)
            ctl.TemplateControl = Me
            ctl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                 <td style=""text-align:left"">" & vbCrLf & "                                    ")
            ctl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBind__control19
            Return ctl
        End Function

        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("Duration"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidduration"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control20
            Return ctl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Duration"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidItemSlno"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control21
            Return ctl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidSaved"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidRemoved"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ImageButton
            Dim ctl As New ImageButton()
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me)
            ctl.ImageUrl = "../Img/Edit.png"
            CType(ctl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                        margin-top: 0px;")
            ctl.CommandName = "EditItem"
            ctl.CssClass = "NewButton"
            ctl.ID = "imgEdit"
            ctl.ToolTip = "Edit Item"
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control24
            Return ctl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As ImageButton = CType(sender, ImageButton)
            Dim item As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
            button.CommandArgument = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ImageButton
            Dim ctl As New ImageButton()
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me)
            ctl.ImageUrl = "../Img/Clear.png"
            CType(ctl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;" & vbCrLf & "                                        margin-top: 0px;")
            ctl.CommandName = "DeleteItem"
            ctl.CssClass = "NewButton"
            ctl.ID = "imgDelete"
            ctl.ToolTip = "Delete Item"
            AddHandler ctl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As ImageButton = CType(sender, ImageButton)
            Dim item As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
            button.CommandArgument = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim nameLiteral As DataBoundLiteralControl = Me.__BuildControl__control14()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(nameLiteral)
            Dim namesHidden As HtmlInputHidden = Me.__BuildControl__control15()
            parser.AddParsedSubObject(namesHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim codesHidden As HtmlInputHidden = Me.__BuildControl__control16()
            parser.AddParsedSubObject(codesHidden)
            Dim dozeLiteral As DataBoundLiteralControl = Me.__BuildControl__control17()
            parser.AddParsedSubObject(dozeLiteral)
            Dim dozeHidden As HtmlInputHidden = Me.__BuildControl__control18()
            parser.AddParsedSubObject(dozeHidden)
            Dim durationLiteral As DataBoundLiteralControl = Me.__BuildControl__control19()
            parser.AddParsedSubObject(durationLiteral)
            Dim durationHidden As HtmlInputHidden = Me.__BuildControl__control20()
            parser.AddParsedSubObject(durationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                              <td style=""text-align:right"">" & vbCrLf & "                                    "))
            Dim itemSlnoHidden As HtmlInputHidden = Me.__BuildControl__control21()
            parser.AddParsedSubObject(itemSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim savedHidden As HtmlInputHidden = Me.__BuildControl__control22()
            parser.AddParsedSubObject(savedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim removedHidden As HtmlInputHidden = Me.__BuildControl__control23()
            parser.AddParsedSubObject(removedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim editButton As ImageButton = Me.__BuildControl__control24()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td  style=""text-align:right"">" & vbCrLf & "                                    "))
            Dim deleteButton As ImageButton = Me.__BuildControl__control25()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputText
            Dim ctl As New HtmlInputText()
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtantbioticsname"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctl As New HtmlInputHidden()
            ctl.TemplateControl = Me
            ctl.ID = "hidantbioticscode"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputText
            Dim ctl As New HtmlInputText()
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtdoze"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputText
            Dim ctl As New HtmlInputText()
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "text")
            ctl.ID = "txtduration"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim ctl As New ImageButton()
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me)
            ctl.ImageUrl = "../Img/OK.png"
            CType(ctl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctl.CommandName = "AddRow"
            ctl.CssClass = "NewButton"
            ctl.ID = "imgAdd"
            ctl.ToolTip = "Add Item"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ImageButton
            Dim ctl As New ImageButton()
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me)
            ctl.ImageUrl = "../Img/Clear.png"
            CType(ctl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;")
            ctl.CommandName = "ClearItem"
            ctl.CssClass = "NewButton"
            ctl.ID = "imgclear"
            ctl.ToolTip = "Clear Item"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim antibioticsNameText As HtmlInputText = Me.__BuildControl__control27()
            parser.AddParsedSubObject(antibioticsNameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim antibioticsCodeHidden As HtmlInputHidden = Me.__BuildControl__control28()
            parser.AddParsedSubObject(antibioticsCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim dozeText As HtmlInputText = Me.__BuildControl__control29()
            parser.AddParsedSubObject(dozeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            Dim durationText As HtmlInputText = Me.__BuildControl__control30()
            parser.AddParsedSubObject(durationText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align:right;"">" & vbCrLf & "                                    "))
            Dim addButton As ImageButton = Me.__BuildControl__control31()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align:right;"">" & vbCrLf & "                                    "))
            Dim clearButton As ImageButton = Me.__BuildControl__control32()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRptItemDetails() As Repeater
            Dim ctl As New Repeater()
            RptItemDetails = ctl
            ctl.TemplateControl = Me
            ctl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ctl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26))
            ctl.ID = "RptItemDetails"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkhideresult() As HtmlInputCheckBox
            Dim ctl As New HtmlInputCheckBox()
            chkhideresult = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctl.ID = "chkhideresult"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkprovisionalresult() As HtmlInputCheckBox
            Dim ctl As New HtmlInputCheckBox()
            chkprovisionalresult = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctl.ID = "chkprovisionalresult"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "chkunchkcls")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblprovisional() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("label")
            lblprovisional = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            CType(ctl, IAttributeAccessor).SetAttribute("for", "chkprovisionalresult")
            ctl.ID = "lblprovisional"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl("Provisional Result"))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkapproveresult() As HtmlInputCheckBox
            Dim ctl As New HtmlInputCheckBox()
            chkapproveresult = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctl.ID = "chkapproveresult"
            CType(ctl, IAttributeAccessor).SetAttribute("class", "chkunchkcls")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblApprove() As HtmlGenericControl
            Dim ctl As New HtmlGenericControl("label")
            lblApprove = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            CType(ctl, IAttributeAccessor).SetAttribute("for", "chkapproveresult")
            ctl.ID = "lblApprove"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl("Approve Result"))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnViewpreResult() As HtmlInputButton
            Dim ctl As New HtmlInputButton()
            btnViewpreResult = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
            ctl.ID = "btnViewpreResult"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
            ctl.Value = "View Previous"
            CType(ctl, IAttributeAccessor).SetAttribute("title", "Click Here To View previous entered result in  same bill")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim ctl As New HtmlInputButton()
            btnSave = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
            ctl.ID = "btnSave"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "display: block;width: 100px;height:30px;")
            CType(ctl, IAttributeAccessor).SetAttribute("accesskey", "S")
            ctl.Value = "Save[Alt+S]"
            CType(ctl, IAttributeAccessor).SetAttribute("title", "Click Here To Save")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "NewButton  eventSave")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnTempSave() As HtmlInputSubmit
            Dim ctl As New HtmlInputSubmit()
            btnTempSave = ctl
            ctl.TemplateControl = Me
            ctl.ID = "btnTempSave"
            CType(ctl, IAttributeAccessor).SetAttribute("type", "submit")
            CType(ctl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;display :none ")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As HtmlInputButton
            Dim ctl As New HtmlInputButton()
            btnPrint = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
            ctl.ID = "btnPrint"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
            ctl.Value = "Print[Alt+P]"
            CType(ctl, IAttributeAccessor).SetAttribute("accesskey", "P")
            CType(ctl, IAttributeAccessor).SetAttribute("title", "Click Here To Print Result")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "NewButton eventPreview")
            ctl.Disabled = True
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnclose() As HtmlInputButton
            Dim ctl As New HtmlInputButton()
            btnclose = ctl
            ctl.TemplateControl = Me
            CType(ctl, IAttributeAccessor).SetAttribute("type", "button")
            ctl.ID = "btnclose"
            CType(ctl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
            CType(ctl, IAttributeAccessor).SetAttribute("accesskey", "O")
            ctl.Value = "Close[Alt+O]"
            CType(ctl, IAttributeAccessor).SetAttribute("title", "Click Here To Close Window")
            CType(ctl, IAttributeAccessor).SetAttribute("class", "NewButton  eventNew")
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12605, 837, True))
            Dim patientNo As HtmlGenericControl = Me.__BuildControlDivPatientNo()
            parser.AddParsedSubObject(patientNo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13442, 274, True))
            Dim patientName As HtmlGenericControl = Me.__BuildControlDivPatientName()
            parser.AddParsedSubObject(patientName)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13716, 276, True))
            Dim patientAge As HtmlGenericControl = Me.__BuildControlDivPtAge()
            parser.AddParsedSubObject(patientAge)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim vip As HtmlGenericControl = Me.__BuildControldivvip()
            parser.AddParsedSubObject(vip)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim vvip As HtmlGenericControl = Me.__BuildControldivvvip()
            parser.AddParsedSubObject(vvip)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13992, 278, True))
            Dim billNo As HtmlGenericControl = Me.__BuildControlDivBillNo()
            parser.AddParsedSubObject(billNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             " & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            Dim sample As HtmlGenericControl = Me.__BuildControlDivSample()
            parser.AddParsedSubObject(sample)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                             <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                    Bill Date</div>" & vbCrLf & "                                "))
            Dim billDate As HtmlGenericControl = Me.__BuildControlDivBillDate()
            parser.AddParsedSubObject(billDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                   "))
            Dim patientType As HtmlGenericControl = Me.__BuildControlDivpatType()
            parser.AddParsedSubObject(patientType)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14270, 327, True))
            Dim hospitalName As HtmlGenericControl = Me.__BuildControlDivHospitalName()
            parser.AddParsedSubObject(hospitalName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <div class=""bedshift_popup_txt1"">" & vbCrLf & "                                    Doctor</div>" & vbCrLf & "                                "))
            Dim docName As HtmlGenericControl = Me.__BuildControlDivDocName()
            parser.AddParsedSubObject(docName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                              <td>" & vbCrLf & "                                "))
            Dim workList As HtmlGenericControl = Me.__BuildControlDivworkList()
            parser.AddParsedSubObject(workList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                           <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            Dim elapse As HtmlGenericControl = Me.__BuildControlDivElapse()
            parser.AddParsedSubObject(elapse)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14597, 327, True))
            Dim mode As HtmlInputHidden = Me.__BuildControlhdnMode()
            parser.AddParsedSubObject(mode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim bmcCount As HtmlInputHidden = Me.__BuildControlhidbmccnt()
            parser.AddParsedSubObject(bmcCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim pdCode As HtmlInputHidden = Me.__BuildControlhidpdcode()
            parser.AddParsedSubObject(pdCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim pdSubCode As HtmlInputHidden = Me.__BuildControlhidpdsubcode()
            parser.AddParsedSubObject(pdSubCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim microSlno As HtmlInputHidden = Me.__BuildControlhidMicroSlno()
            parser.AddParsedSubObject(microSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim bmcSlno As HtmlInputHidden = Me.__BuildControlhidbmcslno()
            parser.AddParsedSubObject(bmcSlno)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             <div style=""padding: 0px;width: 100%;margin-top: 1px;box-sizing:border-box;"" class=""LGBorder"">" & vbCrLf & "              <h1 style=""padding: 3px; margin-top: 0px;"" class=""TDisplay"">" & vbCrLf & "                        Procedure :" & vbCrLf & "                        "))
            Dim procedure As HtmlGenericControl = Me.__BuildControllblProcedure()
            parser.AddParsedSubObject(procedure)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14924, 377, True))
            Dim labNo As HtmlInputText = Me.__BuildControltxtlabno()
            parser.AddParsedSubObject(labNo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15301, 365, True))
            Dim dateOfCollection As HtmlInputText = Me.__BuildControltxtdateofcollection()
            parser.AddParsedSubObject(dateOfCollection)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15666, 416, True))
            Dim specName As HtmlInputText = Me.__BuildControltxtspecname()
            parser.AddParsedSubObject(specName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim specCode As HtmlInputHidden = Me.__BuildControlhidspeccode()
            parser.AddParsedSubObject(specCode)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16082, 351, True))
            Dim site As HtmlInputText = Me.__BuildControltxtsite()
            parser.AddParsedSubObject(site)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16433, 421, True))
            Dim clinicalData As HtmlTextArea = Me.__BuildControltxtclinicaldata()
            parser.AddParsedSubObject(clinicalData)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16854, 402, True))
            Dim provisionalDiagnosis As HtmlTextArea = Me.__BuildControltxtprovisionaldiagnosis()
            parser.AddParsedSubObject(provisionalDiagnosis)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17256, 421, True))
            Dim cDateRec As HtmlInputText = Me.__BuildControltxtCdaterec()
            parser.AddParsedSubObject(cDateRec)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17677, 360, True))
            Dim pDateRec As HtmlInputText = Me.__BuildControltxtPDaterec()
            parser.AddParsedSubObject(pDateRec)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18037, 426, True))
            Dim provisionalReport As HtmlTextArea = Me.__BuildControltxtprovisionalreport()
            parser.AddParsedSubObject(provisionalReport)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18463, 359, True))
            Dim finalReport As HtmlTextArea = Me.__BuildControltxtfinalreport()
            parser.AddParsedSubObject(finalReport)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18822, 449, True))
            Dim opinion As HtmlTextArea = Me.__BuildControltxtopinion()
            parser.AddParsedSubObject(opinion)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19271, 483, True))
            Dim labTech As HtmlInputText = Me.__BuildControltxtlabtech()
            parser.AddParsedSubObject(labTech)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim labTechCode As HtmlInputHidden = Me.__BuildControlhidlabtechcode()
            parser.AddParsedSubObject(labTechCode)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19754, 475, True))
            Dim itemDetails As Repeater = Me.__BuildControlRptItemDetails()
            parser.AddParsedSubObject(itemDetails)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20229, 431, True))
            Dim hideResult As HtmlInputCheckBox = Me.__BuildControlchkhideresult()
            parser.AddParsedSubObject(hideResult)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;<label style=""font-weight: bold;"" for=""chkhideresult"">Hide" & vbCrLf & "                                    Result</label>" & vbCrLf & "                                "))
            Dim provisionalResult As HtmlInputCheckBox = Me.__BuildControlchkprovisionalresult()
            parser.AddParsedSubObject(provisionalResult)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            Dim provisionalLabel As HtmlGenericControl = Me.__BuildControllblprovisional()
            parser.AddParsedSubObject(provisionalLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim approveResult As HtmlInputCheckBox = Me.__BuildControlchkapproveresult()
            parser.AddParsedSubObject(approveResult)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            Dim approveLabel As HtmlGenericControl = Me.__BuildControllblApprove()
            parser.AddParsedSubObject(approveLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20660, 425, True))
            Dim viewPreviousButton As HtmlInputButton = Me.__BuildControlbtnViewpreResult()
            parser.AddParsedSubObject(viewPreviousButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td >" & vbCrLf & "                  "))
            Dim saveButton As HtmlInputButton = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                            "))
            Dim tempSaveButton As HtmlInputSubmit = Me.__BuildControlbtnTempSave()
            parser.AddParsedSubObject(tempSaveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td >" & vbCrLf & "                 "))
            Dim printButton As HtmlInputButton = Me.__BuildControlbtnPrint()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    <td >" & vbCrLf & "                     "))
            Dim closeButton As HtmlInputButton = Me.__BuildControlbtnclose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21085, 280, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnTempSave"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control34()
            __ctrl.Add(trigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdMessage() As UpdatePanel
            Dim ctl As New UpdatePanel()
            updMessage = ctl
            ctl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            ctl.ID = "updMessage"
            Me.__BuildControl__control33(ctl.Triggers)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMicroscopyResultEntry() As HtmlForm
            Dim ctl As New HtmlForm()
            MicroscopyResultEntry = ctl
            ctl.ID = "MicroscopyResultEntry"
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            Dim loadMessage As UpdateProgress = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & "    "))
            Dim messagePanel As UpdatePanel = Me.__BuildControlupdMessage()
            parser.AddParsedSubObject(messagePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As labresult_microscopyresultentry_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As HtmlForm = Me.__BuildControlMicroscopyResultEntry()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1142638567
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
