Imports System.Runtime.CompilerServices
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <CompilerGlobalScope()>
    Public Class indent_indenthome_master
        Inherits Global.IndentHomeMaster

        Private __Template_Masterhead As Global.System.Web.UI.ITemplate
        Private __Template_DoctorContentPlaceHolder As Global.System.Web.UI.ITemplate
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Indent/IndentHome.master"
            If Not indent_indenthome_master.__initialized Then
                indent_indenthome_master.__stringResource = Me.ReadStringResource()
                indent_indenthome_master.__initialized = True
            End If
            Me.ContentPlaceHolders.Add("masterhead")
            Me.ContentPlaceHolders.Add("doctorcontentplaceholder")
        End Sub

        '''<summary>
        '''Property Template_Masterhead.
        '''</summary>
        <TemplateInstance(TemplateInstance.Single)>
        <TemplateContainer(GetType(MasterPage))>
        Public Overridable Property Template_Masterhead() As Global.System.Web.UI.ITemplate
            Get
                Return Me.__Template_Masterhead
            End Get
            Set(ByVal value As Global.System.Web.UI.ITemplate)
                Me.__Template_Masterhead = value
            End Set
        End Property

        '''<summary>
        '''Property Template_DoctorContentPlaceHolder.
        '''</summary>
        <TemplateInstance(TemplateInstance.Single)>
        <TemplateContainer(GetType(MasterPage))>
        Public Overridable Property Template_DoctorContentPlaceHolder() As Global.System.Web.UI.ITemplate
            Get
                Return Me.__Template_DoctorContentPlaceHolder
            End Get
            Set(ByVal value As Global.System.Web.UI.ITemplate)
                Me.__Template_DoctorContentPlaceHolder = value
            End Set
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlMasterhead() As ContentPlaceHolder
            Dim ctrl As New ContentPlaceHolder()
            Me.Masterhead = ctrl
            ctrl.ID = "Masterhead"
            If Me.ContentTemplates IsNot Nothing Then
                Me.__Template_Masterhead = DirectCast(Me.ContentTemplates("Masterhead"), ITemplate)
            End If
            If Me.__Template_Masterhead IsNot Nothing Then
                Me.InstantiateInContentPlaceHolder(ctrl, Me.__Template_Masterhead)
            Else
                Dim parser As IParserAccessor = ctrl
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            End If
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager_Master1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager_Master1 = ctrl
            ctrl.ID = "ScriptManager_Master1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlalert1() As uicomponents_alerts_ascx
            Dim ctrl As New uicomponents_alerts_ascx()
            Me.alert1 = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "alert1"
            ctrl.CurrentModule = "IT"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidoutCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidoutCode = ctrl
            ctrl.ID = "hidoutCode"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidmhCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidmhCode = ctrl
            ctrl.ID = "hidmhCode"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidIndex() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidIndex = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIndex"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblUserName() As Label
            Dim ctrl As New Label()
            Me.lblUserName = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "lblUserName"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPassword() As HtmlInputPassword
            Dim ctrl As New HtmlInputPassword()
            Me.txtPassword = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "password")
            ctrl.ID = "txtPassword"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnContinue() As HtmlButton
            Dim ctrl As New HtmlButton()
            Me.btnContinue = ctrl
            ctrl.ID = "btnContinue"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Continue"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnIdleTime() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnIdleTime = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIdleTime"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblHospital() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("h1")
            Me.lblHospital = ctrl
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("class", "HospName")
            ctrl.ID = "lblHospital"
            attrs.SetAttribute("style", "margin-top: 5px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Hospital Name"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblHospitalAddress() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("h2")
            Me.lblHospitalAddress = ctrl
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("class", "HospAddress")
            ctrl.ID = "lblHospitalAddress"
            ctrl.Visible = True
            attrs.SetAttribute("style", "margin-left: 10px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblModuleTitle() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("h1")
            Me.lblModuleTitle = ctrl
            ctrl.ID = "lblModuleTitle"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "ModuleName")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Indent Management"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivTopMenu() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivTopMenu = ctrl
            ctrl.ID = "DivTopMenu"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtFdate = ctrl
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("type", "text")
            ctrl.ID = "txtFdate"
            ctrl.Name = "txtFDate"
            attrs.SetAttribute("style", "width: 70px;" & vbCrLf & "                        margin-left: 5px;")
            attrs.SetAttribute("tabindex", "1")
            attrs.SetAttribute("class", "")
            attrs.SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTdate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtTdate = ctrl
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("type", "text")
            ctrl.ID = "txtTdate"
            ctrl.Name = "txtTDate"
            attrs.SetAttribute("style", "width: 70px;" & vbCrLf & "                        margin-left: 5px;")
            attrs.SetAttribute("tabindex", "2")
            attrs.SetAttribute("class", "")
            attrs.SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnshow() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnshow = ctrl
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("type", "button")
            ctrl.ID = "btnshow"
            attrs.SetAttribute("class", "NewButton")
            ctrl.Value = "Show"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivResultEntry() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivResultEntry = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "DivResultEntry"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 30%; position: absolute; top: 9.8%;" & vbCrLf & "                    left: 27%;")
            Dim fromDate, toDate As HtmlInputText
            Dim showButton As HtmlInputButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <span id="""" class="""" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                        padding-right: 30px; font-weight: bold; color: #187DDB;"">From</span>" & vbCrLf & "                    "))
            fromDate = Me.__BuildControltxtFdate()
            parser.AddParsedSubObject(fromDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <span id="""" class="""" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                        padding-right: 30px; font-weight: bold; color: #187DDB;"">To</span>" & vbCrLf & "                    "))
            toDate = Me.__BuildControltxtTdate()
            parser.AddParsedSubObject(toDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            showButton = Me.__BuildControlbtnshow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllbloutletName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            Me.lbloutletName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbloutletName"
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("class", "DropDownPanel")
            attrs.SetAttribute("title", "Current outlet. Click here to change outlet")
            attrs.SetAttribute("onclick", "ChangeNSOutlet(event);")
            attrs.SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Select An Outlet"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblMultiHospName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            Me.lblMultiHospName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblMultiHospName"
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("class", "DropDownPanel")
            attrs.SetAttribute("title", "Current hospital. Click here to change hospital")
            attrs.SetAttribute("onclick", "ChangeNSOutlet(event);")
            attrs.SetAttribute("style", "margin-left: 5px; display: none;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Select Any Hospital"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDocCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnDocCode = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivReportMenuSelector() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divReportMenuSelector = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divReportMenuSelector"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "CommonMenuSelector LGBorder LGShadow ac-container")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnType() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnType = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnType"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim resultEntry As HtmlGenericControl = Me.__BuildControlDivResultEntry()
            Dim outletName, multiHospName As HtmlGenericControl
            Dim docCode As HtmlInputHidden
            Dim reportMenuSelector As HtmlGenericControl
            Dim typeField As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(resultEntry)
            outletName = Me.__BuildControllbloutletName()
            parser.AddParsedSubObject(outletName)
            multiHospName = Me.__BuildControllblMultiHospName()
            parser.AddParsedSubObject(multiHospName)
            docCode = Me.__BuildControlhdnDocCode()
            parser.AddParsedSubObject(docCode)
            reportMenuSelector = Me.__BuildControldivReportMenuSelector()
            parser.AddParsedSubObject(reportMenuSelector)
            typeField = Me.__BuildControlhdnType()
            parser.AddParsedSubObject(typeField)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        End Sub

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 0, 314, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "                <div style=""float: left; width: 50%;"">" & vbCrLf & "                    " & vbCrLf & "                      <div style=""display: inline-block;margin-top: 3px;"">" & vbCrLf & "                        " & vbCrLf & "                        ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "                        ")
            parameterContainer.Controls(2).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 314, 660, True)
            __w.Write(StrConv(CStr(IIf(Session("UserRealName").ToString().Trim().Length > 0, Session("UserRealName"), Session("UserName"))), VbStrConv.ProperCase))
            __w.Write("</span><br />" & vbCrLf & "                            <span class=""TextNormal"">" & vbCrLf & "                                ")
            __w.Write(StrConv(CStr(Session("Designation")), VbStrConv.ProperCase))
            Me.WriteUTF8ResourceString(__w, 974, 655, True)
            __w.Write(StrConv(CStr(IIf(Session("UserRealName").ToString().Trim().Length > 0, Session("UserRealName"), Session("UserName"))), VbStrConv.ProperCase))
            __w.Write("</span>" & vbCrLf & "                    ")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <div id=""DivServerTime"" style=""right: 15%"">" & vbCrLf & "                    <span id=""spnServerDate"" class=""ServerDate"">" & vbCrLf & "                        ")
            __w.Write(DateTime.Today.ToString("dd dddd, MMM yyyy", Globalization.CultureInfo.InvariantCulture))
            __w.Write("</span>" & vbCrLf & "                    <span id=""spnServerTime"" class=""ServerTime"">" & vbCrLf & "                        ")
            __w.Write(DateTime.Now.ToString("hh:mm tt", Globalization.CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 1629, 462, True)
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(vbCrLf & "                ")
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(vbCrLf & "                <input type=""button"" id=""btnShow0"" class=""NewButton"" value=""Generate All"" tabindex=""4""" & vbCrLf & "                    style=""display: none"" />" & vbCrLf & "                " & vbCrLf & "            ")
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatepanel_Master1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.Updatepanel_Master1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "Updatepanel_Master1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlmenuContainer() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("section")
            Me.menuContainer = ctrl
            Dim attrs As IAttributeAccessor = ctrl
            attrs.SetAttribute("class", "ac-container")
            ctrl.ID = "menuContainer"
            attrs.SetAttribute("style", "margin-top: 0px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlToolBar1() As uicomponents_toolbar_ascx
            Dim ctrl As New uicomponents_toolbar_ascx()
            Me.ToolBar1 = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "ToolBar1"
            ctrl.Autohide = True
            ctrl.Visible = True
            ctrl.ShowCaption = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDoctorContentPlaceHolder() As ContentPlaceHolder
            Dim ctrl As New ContentPlaceHolder()
            Me.DoctorContentPlaceHolder = ctrl
            ctrl.ID = "DoctorContentPlaceHolder"
            If Me.ContentTemplates IsNot Nothing Then
                Me.__Template_DoctorContentPlaceHolder = DirectCast(Me.ContentTemplates("DoctorContentPlaceHolder"), ITemplate)
            End If
            If Me.__Template_DoctorContentPlaceHolder IsNot Nothing Then
                Me.InstantiateInContentPlaceHolder(ctrl, Me.__Template_DoctorContentPlaceHolder)
            Else
                Dim parser As IParserAccessor = ctrl
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            End If
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlHospital() As DropDownList
            Dim ctrl As New DropDownList()
            Me.DdlHospital = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "DdlHospital"
            ctrl.AutoPostBack = True
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "")
            ctrl.Width = New Unit(300.0, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "--Select--"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
            Dim item As ListItem = Me.__BuildControl__control5()
            __ctrl.Add(item)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlOutLet() As DropDownList
            Dim ctrl As New DropDownList()
            Me.DdlOutLet = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "DdlOutLet"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
            ctrl.Width = New Unit(209.0, UnitType.Pixel)
            Me.__BuildControl__control4(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdhocod() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdhocod = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdhocod"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdoutlet() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdoutlet = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdoutlet"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdcounter() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdcounter = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdcounter"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdoutletname() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdoutletname = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdoutletname"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdoutletwise() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdoutletwise = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "hdoutletwise"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim hospitalList, outletList As DropDownList
            Dim hospitalCode, outletField, counterField, outletNameField, outletWiseField As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2091, 258, True))
            hospitalList = Me.__BuildControlDdlHospital()
            parser.AddParsedSubObject(hospitalList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td width=""20%"">" & vbCrLf & "                            Outlet" & vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                            "))
            outletList = Me.__BuildControlDdlOutLet()
            parser.AddParsedSubObject(outletList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            hospitalCode = Me.__BuildControlhdhocod()
            parser.AddParsedSubObject(hospitalCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            outletField = Me.__BuildControlhdoutlet()
            parser.AddParsedSubObject(outletField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            counterField = Me.__BuildControlhdcounter()
            parser.AddParsedSubObject(counterField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            outletNameField = Me.__BuildControlhdoutletname()
            parser.AddParsedSubObject(outletNameField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            outletWiseField = Me.__BuildControlhdoutletwise()
            parser.AddParsedSubObject(outletWiseField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdDialog() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.updDialog = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ctrl.ID = "updDialog"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager_Master1()
            Dim hospital, hospitalAddress, moduleTitle, topMenu As HtmlGenericControl
            Dim masterPanel As UpdatePanel
            Dim menu As HtmlGenericControl
            Dim toolBar As uicomponents_toolbar_ascx
            Dim doctorContent As ContentPlaceHolder
            Dim dialogPanel As UpdatePanel
            Dim alerts As uicomponents_alerts_ascx
            Dim outCode, mhCode, indexField As HtmlInputHidden
            Dim userName As Label
            Dim password As HtmlInputPassword
            Dim continueButton As HtmlButton
            Dim idleTime As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(scriptManager)
            alerts = Me.__BuildControlalert1()
            parser.AddParsedSubObject(alerts)
            outCode = Me.__BuildControlhidoutCode()
            parser.AddParsedSubObject(outCode)
            mhCode = Me.__BuildControlhidmhCode()
            parser.AddParsedSubObject(mhCode)
            indexField = Me.__BuildControlhidIndex()
            parser.AddParsedSubObject(indexField)
            userName = Me.__BuildControllblUserName()
            parser.AddParsedSubObject(userName)
            password = Me.__BuildControltxtPassword()
            parser.AddParsedSubObject(password)
            continueButton = Me.__BuildControlbtnContinue()
            parser.AddParsedSubObject(continueButton)
            idleTime = Me.__BuildControlhdnIdleTime()
            parser.AddParsedSubObject(idleTime)
            hospital = Me.__BuildControllblHospital()
            parser.AddParsedSubObject(hospital)
            hospitalAddress = Me.__BuildControllblHospitalAddress()
            parser.AddParsedSubObject(hospitalAddress)
            moduleTitle = Me.__BuildControllblModuleTitle()
            parser.AddParsedSubObject(moduleTitle)
            topMenu = Me.__BuildControlDivTopMenu()
            parser.AddParsedSubObject(topMenu)
            masterPanel = Me.__BuildControlUpdatepanel_Master1()
            parser.AddParsedSubObject(masterPanel)
            menu = Me.__BuildControlmenuContainer()
            parser.AddParsedSubObject(menu)
            toolBar = Me.__BuildControlToolBar1()
            parser.AddParsedSubObject(toolBar)
            doctorContent = Me.__BuildControlDoctorContentPlaceHolder()
            parser.AddParsedSubObject(doctorContent)
            dialogPanel = Me.__BuildControlupdDialog()
            parser.AddParsedSubObject(dialogPanel)
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Renderform1))
            Return ctrl
        End Function

        Private Sub __Renderform1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 2349, 450, True)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 2799, 262, True)
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td colspan=""2"">" & vbCrLf & "                        ")
            parameterContainer.Controls(7).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 3061, 409, True)
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write(vbCrLf & "        <div id=""DivProductLogo"">" & vbCrLf & "            <img src=""../Img/")
            __w.Write(Global.AssemblyInfo.GetProductLogo())
            __w.Write(""" style=""height: 57px; padding-left: 7px;"" border=""0"" />" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""DivHospitalInfo"">" & vbCrLf & "            ")
            parameterContainer.Controls(9).RenderControl(__w)
            __w.Write(vbCrLf & "            ")
            parameterContainer.Controls(10).RenderControl(__w)
            __w.Write(vbCrLf & "            ")
            parameterContainer.Controls(11).RenderControl(__w)
            __w.Write(vbCrLf & "        </div>" & vbCrLf & "        ")
            parameterContainer.Controls(12).RenderControl(__w)
            __w.Write(vbCrLf & "    </div>" & vbCrLf & "    <div id=""DivDashBoardInfo"" class=""LGShadow"">" & vbCrLf & "        ")
            parameterContainer.Controls(13).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 3470, 836, True)
            parameterContainer.Controls(14).RenderControl(__w)
            __w.Write(vbCrLf & "    </div>" & vbCrLf & "    <iframe id=""PrintFrame"" style=""width: 100%; display: none""></iframe>" & vbCrLf & "    ")
            parameterContainer.Controls(15).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(16).RenderControl(__w)
            __w.Write(vbCrLf & "    <div id=""FooterDiv"" class='")
            __w.Write(Global.AssemblyInfo.GetLicenseType())
            __w.Write("'>" & vbCrLf & "        <p>" & vbCrLf & "            ")
            __w.Write(Global.AssemblyInfo.GetApplicationFooterNote())
            __w.Write(vbCrLf & "        </p>" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""divShorcuts"" style=""display: none"">" & vbCrLf & "    </div>" & vbCrLf & "    <div id=""divSelectOutlet"" title=""Select Outlet"" style=""display: none; width: auto"">" & vbCrLf & "        ")
            parameterContainer.Controls(17).RenderControl(__w)
            __w.Write(vbCrLf & "    </div>" & vbCrLf & "    ")
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As indent_indenthome_master)
            Dim masterHeadHolder As ContentPlaceHolder = Me.__BuildControlMasterhead()
            Dim mainForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(masterHeadHolder)
            mainForm = Me.__BuildControlform1()
            parser.AddParsedSubObject(mainForm)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 4306, 30378, False)
            __w.Write(Session("IndentOutletCode"))
            Me.WriteUTF8ResourceString(__w, 34684, 18799, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</head>" & vbCrLf & "<body id='FullPage'>" & vbCrLf & "    ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "    <p>" & vbCrLf & "        &nbsp;</p>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(indent_indenthome_master.__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Namespace
