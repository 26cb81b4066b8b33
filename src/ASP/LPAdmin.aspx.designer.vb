Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class lp_lpadmin_aspx
    Inherits Global.LP_LPAdmin
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/LP/LPAdmin.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(7) As String
            dependencies(0) = "~/LP/LPAdmin.aspx"
            dependencies(1) = "~/LP/LPAdmin.aspx.vb"
            dependencies(2) = "~/LP/LabPortal.master"
            dependencies(3) = "~/LP/LabPortal.master.vb"
            dependencies(4) = "~/UIComponents/Alerts.ascx"
            dependencies(5) = "~/UIComponents/Alerts.ascx.vb"
            dependencies(6) = "~/UIComponents/ToolBar.ascx"
            dependencies(7) = "~/UIComponents/ToolBar.ascx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent1))
    End Sub

    Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 0, 2335, True)
        __w.Write(btnClose.ClientID)
        Me.WriteUTF8ResourceString(__w, 2335, 9743, True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        divLoadMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlinfodiv() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        infodiv = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "cssNoContent")
        ctrl.ID = "infodiv"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 59px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    No Data Found !" & vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnLPNSlNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnLPNSlNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnLPNSlNo"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlBTNShow() As Button
        Dim ctrl As New Button()
        BTNShow = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BTNShow"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Clear"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px;" & vbCrLf & "                    width: 60px; display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnAddUser() As ImageButton
        Dim ctrl As New ImageButton()
        btnAddUser = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnAddUser"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle; width: 16px; border: none;")
        ctrl.ImageUrl = "img/add.png"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12078, 1786, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "slnohidden"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control6
        Return ctrl
    End Function

    Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        item = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(item.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(6, 5)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:15% !important"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:20% !important"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10% !important"">" & vbCrLf & "                                        " & vbCrLf & "                                        ")
        ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10% !important"">" & vbCrLf & "                                      " & vbCrLf & "                                        ")
        ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""width:5% !important;text-align:right"">" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control7
        Return ctrl
    End Function

    Public Sub __DataBinding__control7(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        item = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(item.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(item.DataItem("LPC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(item.DataItem("RefHospitalName"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(item.DataItem("LPC_USERTYPE"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(IIf(item.DataItem("LPN_ACTIVE") = 1, "Yes", "No"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnedit"
        ctrl.ImageUrl = "../Img/edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 1px;")
        ctrl.CommandName = "Edit"
        ctrl.CssClass = "NewButton"
        ctrl.ToolTip = "Edit"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control8
        Return ctrl
    End Function

    Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        item = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(item.DataItem("LPN_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnDelete"
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px;" & vbCrLf & "                                            margin-top: 1px;")
        ctrl.CommandName = "Delete"
        ctrl.CssClass = "NewButton"
        ctrl.ToolTip = "Delete"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control9
        Return ctrl
    End Function

    Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        item = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(item.DataItem("LPN_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control5(ByVal __ctrl As Control)
        Dim slnoHidden As HtmlInputHidden
        Dim rowLiteral As DataBoundLiteralControl
        Dim editButton As ImageButton
        Dim deleteButton As ImageButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr id=""lstrow"">" & vbCrLf & "                                    <td style=""width:2% !important;text-align:center"">" & vbCrLf & "                                        "))
        slnoHidden = Me.__BuildControl__control6()
        parser.AddParsedSubObject(slnoHidden)
        rowLiteral = Me.__BuildControl__control7()
        parser.AddParsedSubObject(rowLiteral)
        editButton = Me.__BuildControl__control8()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""width:5%  !important;"">" & vbCrLf & "                                        "))
        deleteButton = Me.__BuildControl__control9()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptView() As Repeater
        Dim ctrl As New Repeater()
        RptView = ctrl
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        ctrl.ID = "RptView"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivBackground() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divBackground = ctrl
        ctrl.Visible = False
        ctrl.ID = "divBackground"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "BGDiv")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnCloseRemarks() As ImageButton
        Dim ctrl As New ImageButton()
        btnCloseRemarks = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "border:none;margin-left:1px;margin-top:1px")
        ctrl.ID = "btnCloseRemarks"
        ctrl.ImageUrl = "../Img/whiteclose.png"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtName = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "txtName"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                        border-left: 3px solid red !important;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbUsertype() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        cmbUsertype = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "YesNo")
        ctrl.ID = "cmbUsertype"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "1"
        ctrl.Text = "Yes"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As ListItem
        Dim ctrl As New ListItem()
        ctrl.Value = "0"
        ctrl.Text = "No"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbactive() As HtmlSelect
        Dim ctrl As New HtmlSelect()
        cmbactive = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "YesNo")
        ctrl.ID = "cmbactive"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Dim yesItem As ListItem = Me.__BuildControl__control11()
        Dim noItem As ListItem
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(yesItem)
        noItem = Me.__BuildControl__control12()
        parser.AddParsedSubObject(noItem)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtDisplayName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtDisplayName = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.MaxLength = 50
        ctrl.ID = "txtDisplayName"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-info", "Last damage medicine number")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlHosp() As DropDownList
        Dim ctrl As New DropDownList()
        ddlHosp = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width:90%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "ddlHosp"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtMobile() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtMobile = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMobile"
        ctrl.MaxLength = 15
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlHospital() As DropDownList
        Dim ctrl As New DropDownList()
        ddlHospital = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 90%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "ddlHospital"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPassword() As HtmlInputPassword
        Dim ctrl As New HtmlInputPassword()
        txtPassword = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "password")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "txtPassword"
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 89%; border-left: 3px solid red !important;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlddlCustomer() As DropDownList
        Dim ctrl As New DropDownList()
        ddlCustomer = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 90%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "ddlCustomer"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtRePassword() As HtmlInputPassword
        Dim ctrl As New HtmlInputPassword()
        txtRePassword = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "password")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
        ctrl.ID = "txtRePassword"
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 89%; border-left: 3px solid red !important;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtEmail() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtEmail = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtEmail"
        ctrl.MaxLength = 100
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:88%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkDashboard() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        chkDashboard = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkDashboard"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkResultPrint() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        chkResultPrint = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkResultPrint"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkLabResult() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        chkLabResult = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkLabResult"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkResultDupPrint() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        chkResultDupPrint = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkResultDupPrint"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkReports() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        chkReports = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkReports"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtSave() As Button
        Dim ctrl As New Button()
        btSave = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Save[Alt + S]"
        ctrl.ToolTip = "Save"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px;height:30px")
        ctrl.AccessKey = "S"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnClose() As Button
        Dim ctrl As New Button()
        btnClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnClose"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Close[Alt + O]"
        ctrl.ToolTip = "Close"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px;height:30px")
        ctrl.AccessKey = "O"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivUserEntry() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divUserEntry = ctrl
        ctrl.Visible = False
        ctrl.ID = "divUserEntry"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder EntryDiv")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 54%; height: 435px; min-height: 107px;margin-top:2px")
        Dim closeRemarksButton As ImageButton
        Dim customerList As DropDownList
        Dim rePasswordInput As HtmlInputPassword
        Dim emailInput As HtmlInputText
        Dim dashboardCheck, resultPrintCheck, labResultCheck, resultDupPrintCheck, reportsCheck As HtmlInputCheckBox
        Dim saveButton, closeButton As Button
        Dim nameInput As HtmlInputText
        Dim userTypeSelect, activeSelect As HtmlSelect
        Dim displayNameInput As HtmlInputText
        Dim hospList As DropDownList
        Dim mobileInput As HtmlInputText
        Dim hospitalList As DropDownList
        Dim passwordInput As HtmlInputPassword
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13864, 257, True))
        closeRemarksButton = Me.__BuildControlbtnCloseRemarks()
        parser.AddParsedSubObject(closeRemarksButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14121, 592, True))
        nameInput = Me.__BuildControltxtName()
        parser.AddParsedSubObject(nameInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 25%"">" & vbCrLf & "                                    <label id=""lbltype"">" & vbCrLf & "                                        Type</label><br />" & vbCrLf & "                                    "))
        userTypeSelect = Me.__BuildControlcmbUsertype()
        parser.AddParsedSubObject(userTypeSelect)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14713, 256, True))
        activeSelect = Me.__BuildControlcmbactive()
        parser.AddParsedSubObject(activeSelect)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14969, 415, True))
        displayNameInput = Me.__BuildControltxtDisplayName()
        parser.AddParsedSubObject(displayNameInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15384, 314, True))
        hospList = Me.__BuildControlddlHosp()
        parser.AddParsedSubObject(hospList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15698, 369, True))
        mobileInput = Me.__BuildControltxtMobile()
        parser.AddParsedSubObject(mobileInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16067, 325, True))
        hospitalList = Me.__BuildControlddlHospital()
        parser.AddParsedSubObject(hospitalList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16392, 372, True))
        passwordInput = Me.__BuildControltxtPassword()
        parser.AddParsedSubObject(passwordInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16764, 290, True))
        customerList = Me.__BuildControlddlCustomer()
        parser.AddParsedSubObject(customerList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17054, 428, True))
        rePasswordInput = Me.__BuildControltxtRePassword()
        parser.AddParsedSubObject(rePasswordInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17482, 310, True))
        emailInput = Me.__BuildControltxtEmail()
        parser.AddParsedSubObject(emailInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17792, 810, True))
        dashboardCheck = Me.__BuildControlchkDashboard()
        parser.AddParsedSubObject(dashboardCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18602, 320, True))
        resultPrintCheck = Me.__BuildControlchkResultPrint()
        parser.AddParsedSubObject(resultPrintCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18922, 329, True))
        labResultCheck = Me.__BuildControlchkLabResult()
        parser.AddParsedSubObject(labResultCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19251, 406, True))
        resultDupPrintCheck = Me.__BuildControlchkResultDupPrint()
        parser.AddParsedSubObject(resultDupPrintCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19657, 391, True))
        reportsCheck = Me.__BuildControlchkReports()
        parser.AddParsedSubObject(reportsCheck)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20048, 690, True))
        saveButton = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        closeButton = Me.__BuildControlbtnClose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div style=""float: right;"">" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivViewUser() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DivViewUser = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivViewUser"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 9px;width: 100%;" & vbCrLf & "                    border: solid 1px;border-color: #6D7174;")
        Dim addUserButton As ImageButton
        Dim viewRepeater As Repeater
        Dim backgroundDiv, userEntryDiv As HtmlGenericControl
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divAddUser"" title=""Add User"" class=""LPButton"">" & vbCrLf & "                        "))
        addUserButton = Me.__BuildControlbtnAddUser()
        parser.AddParsedSubObject(addUserButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div style=""width: 100%;color: black; margin-top: 0.5%; height: 460px;box-sizing:border-box;Padding:3px;" & vbCrLf & "                        float:left"">" & vbCrLf & "                        "))
        viewRepeater = Me.__BuildControlRptView()
        parser.AddParsedSubObject(viewRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                  " & vbCrLf & "                        "))
        backgroundDiv = Me.__BuildControldivBackground()
        parser.AddParsedSubObject(backgroundDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        userEntryDiv = Me.__BuildControldivUserEntry()
        parser.AddParsedSubObject(userEntryDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim infoDivCtrl As HtmlGenericControl
        Dim slnoHidden As HtmlInputHidden
        Dim showButton As Button
        Dim viewUserDiv As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        infoDivCtrl = Me.__BuildControlinfodiv()
        parser.AddParsedSubObject(infoDivCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        slnoHidden = Me.__BuildControlhdnLPNSlNo()
        parser.AddParsedSubObject(slnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        showButton = Me.__BuildControlBTNShow()
        parser.AddParsedSubObject(showButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        viewUserDiv = Me.__BuildControlDivViewUser()
        parser.AddParsedSubObject(viewUserDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            " & vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ctrl.ID = "UpdatePanel1"
        If TypeOf ctrl Is IAttributeAccessor Then CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding:2px")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim loadMessage As UpdateProgress
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divErrorMessage"" style=""display: none;"">" & vbCrLf & "    </div>" & vbCrLf & "    <div>" & vbCrLf & "        "))
        loadMessage = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
        panel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As lp_lpadmin_aspx)
        __ctrl.MasterPageFile = "~/LP/LabPortal.master"
        Me.InitializeCulture()
        Me.AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1464984163
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
