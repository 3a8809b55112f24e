' Builds the shared frame for the module's pages from session values: the hospital header, a side
' accordion menu, a top menu, toolbar buttons, and the hospital and outlet dropdowns. On the first
' request Page_Load checks the session, fills the header and menus, binds the hospitals and then
' their outlets, and restores the session hospital and outlet as the selections. It stops with a
' client-side warning when either one is missing or the user has no rights on the outlet. Unless
' it stops early, every request ends in LoadSetHospitalOutLets. A hospital change is written back
' into Session("HoCode") and Session("HoName"), and those session keys are the state that all the
' methods share.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web
Imports ASP
Imports System.Text
Imports System.Web.UI
Imports System.Reflection
Imports System.Web.UI.WebControls

Public Class IndentHomeMaster
    Inherits System.Web.UI.MasterPage

    ''' <summary>
    ''' ASP.NET binds these fields to the markup controls by ID, and WithEvents lets the Handles
    ''' clauses below attach to them.
    ''' </summary>
    Protected WithEvents Masterhead As Global.System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents ScriptManager_Master1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents alert1 As Global.ASP.uicomponents_alerts_ascx
    Protected WithEvents hidoutCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidmhCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidIndex As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblUserName As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtPassword As Global.System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents btnContinue As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents hdnIdleTime As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblHospital As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblHospitalAddress As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblModuleTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivTopMenu As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtFdate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtTdate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnshow As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents DivResultEntry As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lbloutletName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblMultiHospName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnDocCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divReportMenuSelector As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Updatepanel_Master1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents menuContainer As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents ToolBar1 As Global.ASP.uicomponents_toolbar_ascx
    Protected WithEvents DoctorContentPlaceHolder As Global.System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents DdlHospital As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents DdlOutLet As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents hdhocod As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdoutlet As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdcounter As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdoutletname As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdoutletwise As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents updDialog As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Exposes the request's profile as DefaultProfile; the CType cast fails if the context holds a
    ''' profile of another type.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' CheckSession runs before the Try, so anything it throws is not caught or logged by this
    ''' method.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGenFunction As New GenFunction
        objGenFunction.CheckSession()
        Try
            ' The binding and restoring happen only on the first request; on postbacks the
            ' dropdowns keep their items and selections through view state.
            If Not Page.IsPostBack Then
                FillHospitalInfo()
                LoadMenu()
                LoadTopMenu()
                LoadMultiHosp()
                ' This first LoadOutLets binds against the first listed hospital, because
                ' LoadMultiHosp adds no placeholder and the first item is selected by default; the
                ' call below rebinds once the session hospital is selected.
                LoadOutLets()


                hidIndex.Value = 0

                ' If the HoCode key is absent, ToString on Nothing throws, and the Catch logs it
                ' and skips the rest of the load.
                If Len(Session("HoCode").ToString.Trim) > 0 Then
                    hidmhCode.Value = Session("HoCode")
                    Dim dtMHospitalCode As DataTable = New IndentBLL().GetMultiHospitalList("", "", "")
                    ' The hospital name comes from the full multi-hospital list filtered by code,
                    ' and the first matching row is taken.
                    Dim HoName = dtMHospitalCode.Select("MH_CODE='" & Session("HoCode") & "'")(0).Item("MHC_DESC")
                    ' The hospital is selected before LoadOutLets so that the rebound outlet list
                    ' belongs to the session hospital.
                    DdlHospital.SelectedValue = hidmhCode.Value
                    Session("HoName") = HoName
                    lblMultiHospName.InnerText = HoName.ToString.ToUpper
                    LoadOutLets()
                Else
                    lblMultiHospName.InnerText = "Select Any Hospital"
                    RunScript("ShowError('Warning','Select Any Hospital');", False)
                    Exit Sub
                End If

                ' IsNothing is tested first, so a missing key takes the warning branch instead of
                ' throwing on ToString.
                If Not IsNothing(Session("IndentOutletCode")) AndAlso Len(Session("IndentOutletCode").ToString.Trim) > 0 Then

                    hidoutCode.Value = Session("IndentOutletCode")

                    Dim dtIndentOut As DataTable = New IndentBLL().GetOutletList(Session("HoCode"), Session("UserCode"), "")
                    Dim OutName = ""
                    Dim drOutlets() As DataRow = dtIndentOut.Select("OU_CODE='" + hidoutCode.Value + "'")
                    ' An outlet that is not the hospital's is left unselected; the rights check below
                    ' then warns of it.
                    If drOutlets.Length > 0 Then
                        OutName = drOutlets(0).Item("OUC_DESC")
                        DdlOutLet.SelectedValue = hidoutCode.Value
                        lbloutletName.InnerText = OutName.ToString.ToUpper
                    End If
                Else
                    lbloutletName.InnerText = "Select An Outlet"
                    RunScript("ShowError('Warning','Select An Outlet');", False)
                    Exit Sub
                End If
                ' Zero rows from the marked-outlets query for this user, outlet and hospital means
                ' no rights. The label is reset and the load ends before LoadSetHospitalOutLets
                ' runs.
                Dim dtstoreOutlet As DataTable = New IndentBLL().GetMarkedOulets(Session("UserCode"), Session("IndentOutletCode"), Session("HoCode"), "IT", "")
                If dtstoreOutlet.Rows.Count = 0 Then
                    lbloutletName.InnerText = "Select An Outlet"
                    RunScript("ShowError('Warning','User have no rights for the Selected outlet');", False)
                    Exit Sub
                End If
            End If


            ' This runs on postbacks as well. During a postback the posted DdlHospital value is
            ' already loaded, so the outlets are rebound for that hospital before any change
            ' handler runs.
            LoadSetHospitalOutLets()

        Catch ex As Exception
            ' The exception is logged and not rethrown, so the page still renders with whatever
            ' was filled before the failure.
            objGenFunction.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Private Sub LoadSetHospitalOutLets()  'If hosp dropdown not showing (multiple hospital and user)
        ' Len of a missing session value is 0, so an absent key is treated like an empty code.
        If Len(Session("IndentOutletCode")) > 0 Then
            ' On postbacks this rebinds the outlets from the hospital posted in DdlHospital, which
            ' resets the selection to "--Select--" until it is set again below.
            LoadOutLets()
            hidoutCode.Value = Session("IndentOutletCode")

            Dim dtIndentOut As DataTable = New IndentBLL().GetOutletList(Session("HoCode"), Session("UserCode"), "")
            Dim OutName = ""
            Dim drOutlets() As DataRow = dtIndentOut.Select("OU_CODE='" + hidoutCode.Value + "'")
            ' After a hospital change the session outlet need not be the session hospital's, nor in
            ' the list rebound for the hospital posted in DdlHospital.
            If hidoutCode.Value.Trim <> "" AndAlso drOutlets.Length > 0 Then
                OutName = drOutlets(0).Item("OUC_DESC")
                ' FindByValue guards the assignment, because setting SelectedValue to a value that
                ' is not in the list throws.
                If Not IsNothing(DdlOutLet.Items.FindByValue(hidoutCode.Value)) Then DdlOutLet.SelectedValue = hidoutCode.Value
                lbloutletName.InnerText = OutName.ToString.ToUpper
            End If
        Else
            ' On a first request the earlier Exit Sub already handles a missing outlet, so this
            ' branch is reached on postbacks.
            lbloutletName.InnerText = "Select An Outlet"
            RunScript("ShowError('Warning','Select An Outlet');", False)
        End If
    End Sub

    ''' <summary>
    ''' Binds the outlets of whichever hospital DdlHospital currently has selected. The placeholder
    ''' is inserted after DataBind because binding replaces the items; its value "0" marks no outlet
    ''' chosen.
    ''' </summary>
    Private Sub LoadOutLets()

        Dim OutLetDetails As New DataTable
        OutLetDetails = New IndentBLL().GetOutletList(DdlHospital.SelectedValue, Session("UserCode"), "")

        DdlOutLet.DataSource = OutLetDetails
        DdlOutLet.DataTextField = "OUC_DESC"
        DdlOutLet.DataValueField = "OU_Code"
        DdlOutLet.DataBind()
        DdlOutLet.Items.Insert(0, New ListItem("--Select--", "0"))

    End Sub

    ''' <summary>
    ''' Lists the hospitals available to the session user with no placeholder, so the first hospital
    ''' is the default selection until Page_Load sets the session one.
    ''' </summary>
    Private Sub LoadMultiHosp()

        Dim MultiHosp As New DataTable
        MultiHosp = New IndentBLL().GetUserMultiHospitalList(Session("UserCode"), "", "")

        DdlHospital.DataSource = MultiHosp
        DdlHospital.DataTextField = "MHC_DESC"
        DdlHospital.DataValueField = "MH_Code"
        DdlHospital.DataBind()

    End Sub

    ''' <summary>
    ''' Fills the header title, address and module title, plus the alert ping interval; it depends
    ''' on Session("HoCode") only for a central hospital.
    ''' </summary>
    Private Sub FillHospitalInfo()
        Dim objDoctorBLL As New DoctorBLL, objDoctorDTO As New DoctorDto
        Dim dtModule As System.Data.DataTable
        Dim objHospitalBLL As New HospitalBLL
        Dim objHospitalDto As New HospitalDto
        Dim objMultiHospitalBLL As New MultiHospitalBLL
        Dim objMenuBLL As MenuBLL
        Dim objSpecialityBLL As New SpecialityBLL
        Dim objSpecialityDTO As New SpecialityDto
        Dim objCriteria As Criteria
        objCriteria = New Criteria
        ' An empty Criteria is passed and the first hospital record returned is used for every
        ' setting below.
        objHospitalDto = objHospitalBLL.Retrieve(objCriteria)(0)


        alert1.PingInterval = objHospitalDto.UserLoginValidityIntervel

        ' A non-central hospital shows its own name and address. A central one shows the
        ' multi-hospital row for the session hospital code.
        If Not objHospitalDto.CentralHospital Then
            lblHospital.InnerText = objHospitalDto.HospitalName

            ' Non-empty trimmed address lines are joined with ", ", and empty lines are skipped:
            ' lines "A", "", "C", "" give "A, C".
            Dim Address = ""
            If objHospitalDto.HospitalAddress1.Trim.Length > 0 Then
                Address = objHospitalDto.HospitalAddress1.Trim
            End If
            If objHospitalDto.HospitalAddress2.Trim.Length > 0 Then
                If Address.Length > 0 Then
                    Address = Address + ", " + objHospitalDto.HospitalAddress2.Trim
                Else
                    Address = objHospitalDto.HospitalAddress2.Trim
                End If
            End If
            If objHospitalDto.HospitalAddress3.Trim.Length > 0 Then
                If Address.Length > 0 Then
                    Address = Address + ", " + objHospitalDto.HospitalAddress3.Trim
                Else
                    Address = objHospitalDto.HospitalAddress3.Trim
                End If
            End If
            If objHospitalDto.HospitalAddress4.Trim.Length > 0 Then
                If Address.Length > 0 Then
                    Address = Address + ", " + objHospitalDto.HospitalAddress4.Trim
                Else
                    Address = objHospitalDto.HospitalAddress4.Trim
                End If
            End If
            lblHospitalAddress.InnerText = Address
        Else
            ' The criteria object is reused, so it is cleared before filtering by the session
            ' hospital code.
            objCriteria.Clear()
            objCriteria.Add("MH_Code", "=", Session("HoCode").ToString, "")
            Dim dtMHospital As DataTable = objMultiHospitalBLL.RetrieveAsDt(objCriteria)
            If Not IsNothing(dtMHospital) AndAlso dtMHospital.Rows.Count > 0 Then
                lblHospital.InnerText = dtMHospital.Rows(0).Item("MultiHospitalName")
                Dim Address = ""
                ' Only DBNull lines are skipped here. An empty string still adds a separator, as
                ' with "A", "", then DBNull, DBNull giving "A, ".
                If Not IsDBNull(dtMHospital.Rows(0).Item("MultiAddress1")) Then
                    Address = dtMHospital.Rows(0).Item("MultiAddress1")
                End If
                If Not IsDBNull(dtMHospital.Rows(0).Item("MultiAddress2")) Then
                    If Address.Length > 0 Then
                        Address = Address & ", " & dtMHospital.Rows(0).Item("MultiAddress2")
                    Else
                        Address = dtMHospital.Rows(0).Item("MultiAddress2")
                    End If
                End If
                If Not IsDBNull(dtMHospital.Rows(0).Item("MultiAddress3")) Then
                    If Address.Length > 0 Then
                        Address = Address & ", " & dtMHospital.Rows(0).Item("MultiAddress3")
                    Else
                        Address = dtMHospital.Rows(0).Item("MultiAddress3")
                    End If
                End If
                If Not IsDBNull(dtMHospital.Rows(0).Item("MultiAddress4")) Then
                    If Address.Length > 0 Then
                        Address = Address & ", " & dtMHospital.Rows(0).Item("MultiAddress4")
                    Else
                        Address = dtMHospital.Rows(0).Item("MultiAddress4")
                    End If
                End If

                ' Trim and then TrimEnd strip that trailing separator: "A, " becomes "A," and then
                ' "A".
                lblHospitalAddress.InnerText = Address.Trim.TrimEnd(","c)
            End If
        End If


        objMenuBLL = New MenuBLL()
        dtModule = objMenuBLL.GetModuleName("IT")
        ' The module title keeps its markup default when there is no row or MODL_NAME is null.
        If dtModule.Rows.Count > 0 Then
            If Not IsDBNull(dtModule.Rows(0).Item("MODL_NAME")) Then
                lblModuleTitle.InnerText = dtModule.Rows(0).Item("MODL_NAME")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds the accordion side menu and the toolbar button list from one menu query. It returns
    ''' False after logging a failure, leaving the container and toolbar as they were.
    ''' </summary>
    Private Function LoadMenu() As Boolean
        Dim objMenuBLL As New MenuBLL()
        Dim dtMenuData As New DataTable

        Dim strMenus As New StringBuilder
        Dim CurGroup As Integer
        Dim strMenuUrl = ""
        Dim lstToolButtons As New List(Of ToolBarButton)
        Try
            dtMenuData = objMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IT", "E,R", "MM")

            ' The "Menu" heading is written only when there are rows; with none, the fallback
            ' message below replaces the whole container.
            If dtMenuData.Rows.Count > 0 Then
                strMenus.AppendLine("<div class='MenuToolDiv'>")
                strMenus.AppendLine("<img src='../img/CommonMenuSeletorWhite.png' style='vertical-align: middle; height: 20px;padding: 5px;'> Menu")
                strMenus.AppendLine("</div>")
            End If

            For Each drMenu As DataRow In dtMenuData.Select
                ' A new group opens whenever MenuGroupId differs from the previous row's. Rows of
                ' one group must therefore be adjacent, or the group appears more than once.
                ' CurGroup starts at 0, so the first row always opens a group.
                If CurGroup <> drMenu("MenuGroupId") Then
                    ' The previous group is closed only once one has been opened; the last group
                    ' is closed after the loop.
                    If CurGroup > 0 Then
                        strMenus.AppendLine("</article>")
                        strMenus.AppendLine("</div>")
                    End If
                    strMenus.AppendLine("<div class='divMenuGroup'>")
                    ' Every group's radio shares the name "accordion", so the browser allows only
                    ' one group's input to be checked at a time.
                    strMenus.AppendLine("<input id='ac-" & drMenu("MenuGroupId") & "' name='accordion' type='radio' />")
                    strMenus.AppendLine("<label class='GroupTitle' for='ac-" & drMenu("MenuGroupId") & "'>" & drMenu("MenuGroup") & "</label>")
                    strMenus.AppendLine("<article class='ac-medium'>")
                End If

                If IsDBNull(drMenu("MenuUrl")) Then
                    strMenuUrl = ""
                Else
                    strMenuUrl = drMenu("MenuUrl")
                End If

                ' The parameters join with "&" if the URL already has a query string, otherwise
                ' with "?". For example, "Page.aspx?x=1" with MenuId 5, ReportCode 0, group 2 and
                ' module M gives "Page.aspx?x=1&Nsubmenuid=5&Submenuid=2&Module=M".
                If drMenu("MenuUrl").ToString.IndexOf("?") > -1 Then
                    strMenuUrl = drMenu("MenuUrl") & "&"
                Else
                    strMenuUrl = drMenu("MenuUrl") & "?"
                End If
                strMenuUrl = strMenuUrl & "Nsubmenuid=" & drMenu("MenuId")
                If drMenu("ReportCode") > 0 Then
                    strMenuUrl = strMenuUrl & "&Code=" & drMenu("ReportCode")
                End If
                strMenuUrl = strMenuUrl & "&Submenuid=" & drMenu("MenuGroupId")
                strMenuUrl = strMenuUrl & "&Module=" & drMenu("Module")


                ' The link sits in data-url rather than an href. The ExtUrl class is added when
                ' "exturl" appears anywhere after the first character of the URL, ignoring case.
                strMenus.AppendLine("<div id='" & drMenu("MenuId") & "' data-url='" & strMenuUrl & "' class='SMenu " _
                & IIf(strMenuUrl.ToLower.IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & drMenu("MenuName") & "</div>")

                ' Rows flagged "Y" also become toolbar buttons that use the same URL, id and
                ' caption as their menu entry.
                If drMenu("WMC_TOOLBUTTON") = "Y" Then
                    Dim objToolBarButton As New ToolBarButton
                    objToolBarButton.ButtonCaption = drMenu("MenuName")
                    objToolBarButton.ButtonUrl = strMenuUrl
                    objToolBarButton.ButtonId = drMenu("MenuId")
                    objToolBarButton.ButtonTooltip = drMenu("MenuName")
                    lstToolButtons.Add(objToolBarButton)
                End If
                CurGroup = drMenu("MenuGroupId")
            Next

            If CurGroup > 0 Then
                strMenus.AppendLine("</article>")
                strMenus.AppendLine("</div>")
            End If
            If dtMenuData.Rows.Count > 0 Then
                menuContainer.InnerHtml = strMenus.ToString
            Else
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !</div>"
            End If

            ' The toolbar gets the list even when it is empty.
            ToolBar1.ToolButtonList = lstToolButtons

            Return True
        Catch ex As Exception
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' With addScriptTag the script is wrapped in jQuery's document-ready; every call in this class
    ''' passes False, so it runs where it is registered.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {" & _
                     "   " + Script + _
                "});"
        End If

        ' The key is made unique with the current time and Rnd, so several warnings registered in
        ' one request are not dropped as duplicate keys. The final True makes ScriptManager add
        ' the script tags.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CStr(Rnd(1500)), Script, True)
    End Sub

    ''' <summary>
    ''' Renders the top menu as a plain link list; DivTopMenu is left unchanged when there are no
    ''' rows or the query throws.
    ''' </summary>
    Private Sub LoadTopMenu()
        Dim objMenuBLL As New MenuBLL()
        Dim dtMenuData As New DataTable

        Dim strMenus As New StringBuilder
        Dim strMenuUrl = ""
        Try
            dtMenuData = objMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IT", "E", "TM")


            If dtMenuData.Rows.Count > 0 Then
                strMenus.AppendLine("<ul>")
                Dim indexCount = 0
                For Each drMenu As DataRow In dtMenuData.Select
                    strMenuUrl = drMenu("MenuUrl")
                    ' The first link gets SelectedMenu, and data-index counts 0, 1, 2 and so on in
                    ' row order. Names are cut to 38 characters, so a 50-character name shows only
                    ' its first 38.
                    strMenus.AppendLine("<li><a href='" & strMenuUrl & "'  id='" & drMenu("MenuId") & "' " & IIf(indexCount = 0, "class='SelectedMenu'", "") & " data-index='" & indexCount & "'>" & Mid(drMenu("MenuName").ToString, 1, 38) & "</a></li>")
                    indexCount = indexCount + 1
                Next
                DivTopMenu.InnerHtml = strMenus.ToString
            End If
        Catch ex As Exception
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' This event fires after Page_Load, so LoadSetHospitalOutLets has already run for the posted
    ''' hospital. This handler then rebinds the outlets again and leaves "--Select--" selected.
    ''' </summary>
    Protected Sub DdlHospital_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DdlHospital.SelectedIndexChanged
        Try

            ' The chosen hospital becomes the session's, its code and its name.
            hidmhCode.Value = DdlHospital.SelectedValue

            Dim dtMHospitalCode As DataTable = New IndentBLL().GetMultiHospitalList("", "", "")
            ' With an empty selection the session keeps its previous hospital, but the outlets are
            ' still rebound for the empty value.
            If hidmhCode.Value.Trim <> "" Then
                Dim HoName As String = dtMHospitalCode.Select("MH_CODE='" + hidmhCode.Value + "'")(0).Item("MHC_DESC")
                Session("HoName") = HoName
                Session("HoCode") = hidmhCode.Value
                DdlHospital.SelectedValue = hidmhCode.Value
                lblMultiHospName.InnerText = HoName
            End If

            ' Session("IndentOutletCode") is not changed here, so the next request's
            ' LoadSetHospitalOutLets tries the old outlet against the new hospital's list.
            Dim OutLetDetails As New DataTable
            OutLetDetails = New IndentBLL().GetOutletList(DdlHospital.SelectedValue, Session("UserCode"), "")

            DdlOutLet.DataSource = OutLetDetails
            DdlOutLet.DataTextField = "OUC_DESC"
            DdlOutLet.DataValueField = "OU_Code"
            DdlOutLet.DataBind()
            DdlOutLet.Items.Insert(0, New ListItem("--Select--", "0"))
        Catch ex As Exception
            Dim objGenFunction As New GenFunction
            objGenFunction.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub



End Class
