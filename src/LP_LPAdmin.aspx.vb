Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.UI.WebControls

Partial Class LP_LPAdmin
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Helper used across the page for the session check on every load, for queuing client-side
    ''' script after postbacks, and for writing caught exceptions to the log file.
    ''' </summary>
    Dim _genFn As New GenFunction
    ''' <summary>
    ''' Data-access object behind every list fill, the save, the edit load and the delete; a new
    ''' instance is created with each page instance.
    ''' </summary>
    Dim _labPortalBLL As New LabPortalBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session check runs on every request, postbacks included, before any list is filled
        ' or any handler runs.
        _genFn.CheckLPSession()
        ' The fill methods run only on the first request. FillUserType adds items without clearing
        ' the list, so calling it on a postback would duplicate the user-type entries.
        If Not IsPostBack Then
            FillReferenceHospital()
            FillRepeater()
            FillHospital()
            FillUserType()
            FillCustomer()

            ' These selections come after the Fill calls so the matching items already exist.
            ' MHCODE preselects the hospital list and LPRHCode preselects the reference-hospital
            ' list.
            ddlHosp.SelectedValue = Session("MHCODE")
            ddlHospital.SelectedValue = Session("LPRHCode")

            ' Only an ADM session has the hospital, reference-hospital and customer lists locked
            ' to its session defaults. Every other UserType value, SUP included, can change all
            ' three.
            If Session("UserType") = "ADM" Then
                ddlHospital.Enabled = False
                ddlHosp.Enabled = False
                ddlCustomer.Enabled = False
            Else
                ddlHospital.Enabled = True
                ddlHosp.Enabled = True
                ddlCustomer.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a WHERE fragment that is passed as the second argument of GetLPUsers, with an empty
    ''' first argument, and binds the result to the user grid.
    ''' </summary>
    Sub FillRepeater()
        Try
            Dim dtData As DataTable
            Dim Qry As String
            ' The logged-in user's own row is always excluded. For example, LPUserCode 5 gives "
            ' Where LABPORTALUSER.LPN_SLNO <>5".
            Qry = " Where LABPORTALUSER.LPN_SLNO <>" & Session("LPUserCode")
            If Session("UserType") = "ADM" Then
                ' An ADM session also hides SUP users and is limited to its own reference
                ' hospital. Appending "" turns a missing session value into an empty string, and
                ' single quotes are doubled, so O'K becomes RH_CODE='O''K'.
                Qry = Qry & " and LABPORTALUSER.LPC_USERTYPE <>'SUP' and LABPORTALUSER.RH_CODE='" & Replace(Session("LPRHCode") & "", "'", "''") & "' "
            End If
            dtData = _labPortalBLL.GetLPUsers("", Qry)
            ' With rows, the grid is bound and shown. With no rows, infodiv is made visible and
            ' client script swaps DivViewUser for DivNoContent.
            If Not IsNothing(dtData) And dtData.Rows.Count > 0 Then
                DivViewUser.Visible = True
                infodiv.Visible = False
                RptView.DataSource = dtData
                RptView.DataBind()
                ' SetDatatable is queued after DataBind, so it runs on the rows the repeater has
                ' just rendered.
                _genFn.RunScript(Me, "SetDatatable();", True)
            Else
                DivViewUser.Visible = True
                infodiv.Visible = True
                _genFn.RunScript(Me, "$('#DivNoContent').show();$('#DivViewUser').hide();", True)
            End If
        Catch ex As Exception
            ' The exception is logged with the method name, message and raw URL, and is not
            ' rethrown. The page then renders with whatever state the grid had.
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The codes NRU, ADM and SUP are the same values that Page_Load and FillRepeater compare
    ''' against Session("UserType").
    ''' </summary>
    Sub FillUserType()
        Try
            Dim li As ListItem
            li = New ListItem("Normal User", "NRU")
            cmbUsertype.Items.Add(li)
            li = New ListItem("Admin User", "ADM")
            cmbUsertype.Items.Add(li)

            ' The Super User option is added only when the session itself is SUP, so other users
            ' cannot pick SUP from this list.
            If Session("UserType") = "SUP" Then
                li = New ListItem("Super User", "SUP")
                cmbUsertype.Items.Add(li)
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds hospitals by MH_CODE with MHC_DESC as the display text. When the table has no rows,
    ''' the list is left untouched.
    ''' </summary>
    Sub FillHospital()
        Try
            Dim dtData As DataTable
            dtData = _labPortalBLL.GetHospital
            If Not IsNothing(dtData) And dtData.Rows.Count > 0 Then
                ddlHosp.Items.Clear()
                ddlHosp.DataSource = dtData
                ddlHosp.DataTextField = "MHC_DESC"
                ddlHosp.DataValueField = "MH_CODE"
                ddlHosp.DataBind()
                ' The placeholder sits at index 0. This is why btSave_Click treats SelectedIndex
                ' <= 0 as "nothing selected".
                ddlHosp.Items.Insert(0, "----Select-----")
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds every customer, passing an empty filter to GetCustomer, then preselects the customer
    ''' linked to the session's reference hospital.
    ''' </summary>
    Sub FillCustomer()
        Try
            Dim dtData As DataTable
            dtData = _labPortalBLL.GetCustomer("")
            If Not IsNothing(dtData) And dtData.Rows.Count > 0 Then
                ddlCustomer.Items.Clear()
                ddlCustomer.DataSource = dtData
                ddlCustomer.DataTextField = "Name"
                ddlCustomer.DataValueField = "CustID"
                ddlCustomer.DataBind()
                ddlCustomer.Items.Insert(0, "----Select-----")

                Dim dtPro() As DataRow
                ' DataTable.Select filters the in-memory rows; when several rows match, only the
                ' first one is used.
                dtPro = dtData.Select("RH_CODE='" & Session("LPRHCode") & "'")
                If Not dtPro Is Nothing AndAlso dtPro.Length > 0 Then
                    ' The selected value is read from the matching row's second column by
                    ' position, not by name, so it depends on the column order GetCustomer
                    ' returns.
                    ddlCustomer.SelectedValue = dtPro(0).ItemArray(1)
                End If

            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as FillHospital, keyed by RH_CODE with RHC_DESC as the display text and a
    ''' placeholder at index 0.
    ''' </summary>
    Sub FillReferenceHospital()
        Try
            Dim dtData As DataTable
            dtData = _labPortalBLL.GetReferenceHospital("")
            If Not IsNothing(dtData) And dtData.Rows.Count > 0 Then
                ddlHospital.Items.Clear()
                ddlHospital.DataSource = dtData
                ddlHospital.DataTextField = "RHC_DESC"
                ddlHospital.DataValueField = "RH_CODE"
                ddlHospital.DataBind()
                ddlHospital.Items.Insert(0, "----Select-----")
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            ' showdiv is queued before validation so the entry panel stays open whether the save
            ' fails validation, errors or succeeds.
            _genFn.RunScript(Me, "showdiv();", True)
            ' Checks run in a fixed order and stop at the first failure. Each failure shows a
            ' warning and focuses the offending field through its ContentPlaceHolder1_-prefixed
            ' client id.
            If txtName.Value.Trim = "" Then
                _genFn.RunScript(Me, "ShowError('Warning','Please Enter Name');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtName').focus();", True)
                Exit Sub
            End If
            ' SelectedIndex 0 is the placeholder and -1 means no selection, so both are rejected.
            If ddlHosp.SelectedIndex <= 0 Then
                _genFn.RunScript(Me, "ShowError('Warning','Please Select  Hospital');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_ddlHosp').focus();", True)
                Exit Sub
            End If
            If ddlCustomer.SelectedIndex <= 0 Then
                _genFn.RunScript(Me, "ShowError('Warning','Please Select  Customer');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_ddlCustomer').focus();", True)
                Exit Sub
            End If
            If ddlHospital.SelectedIndex <= 0 Then
                _genFn.RunScript(Me, "ShowError('Warning','Please Select Reference Hospital');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_ddlHospital').focus();", True)
                Exit Sub
            End If
            If txtPassword.Value.Trim = "" Then
                _genFn.RunScript(Me, "ShowError('Warning','Please Enter Password');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtPassword').focus();", True)
                Exit Sub
            End If
            If txtRePassword.Value.Trim = "" Then
                _genFn.RunScript(Me, "ShowError('Warning','Please Retype Password');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtRePassword').focus();", True)
                Exit Sub
            End If
            ' Both values are trimmed before comparing, so "abc " and "abc" count as matching.
            If txtRePassword.Value.Trim <> txtPassword.Value.Trim Then
                _genFn.RunScript(Me, "ShowError('Warning','Password Mismatch');", False)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtPassword').focus();", True)
                Exit Sub
            End If
            Dim LabPortalUser As New LabPortalUserDto
            With LabPortalUser
                ' The hidden field is filled by the Edit command with the chosen user's serial
                ' number and cleared by add, close and a successful save. When it is empty,
                ' LPN_SLNO keeps its default.
                If hdnLPNSlNo.Value <> "" Then
                    .LPN_SLNO = CType(hdnLPNSlNo.Value, Double)
                End If
                .LPC_Name = txtName.Value.Trim
                .LPC_password = txtPassword.Value.Trim
                .LPC_Mobile = txtMobile.Value
                .LPC_Email = txtEmail.Value
                .LPC_DisplayName = txtDisplayName.Value
                .LPC_UserType = cmbUsertype.Value
                .LPN_Active = cmbactive.Value
                .US_CODE = Session("UserCode")
                .RH_CODE = ddlHospital.SelectedValue
                .MhCode = ddlHosp.SelectedValue
                ' Each permission checkbox becomes a Y or N flag. The Edit command reads these
                ' back, treating anything other than null or "N" as checked.
                If chkDashboard.Checked Then
                    .LPC_DASHBOARD = "Y"
                Else
                    .LPC_DASHBOARD = "N"
                End If
                If chkResultPrint.Checked Then
                    .LPC_LABPRINT = "Y"
                Else
                    .LPC_LABPRINT = "N"
                End If
                If chkLabResult.Checked Then
                    .LPC_LABRESULT = "Y"
                Else
                    .LPC_LABRESULT = "N"
                End If

                If chkResultDupPrint.Checked Then
                    .LPC_LABDUPLPRINT = "Y"
                Else
                    .LPC_LABDUPLPRINT = "N"
                End If

                If chkReports.Checked Then
                    .LPC_REPORTS = "Y"
                Else
                    .LPC_REPORTS = "N"
                End If

            End With
            ' On success the entry fields return to the same defaults btnAddUser uses. ddlHosp
            ' goes back to the session hospital, but the customer and reference-hospital
            ' selections are kept, because AddCustomer reads them next.
            If _labPortalBLL.SaveLPUserDetails(LabPortalUser) Then
                cmbUsertype.Value = "NRU"
                cmbactive.Value = 1
                txtName.Value = ""
                txtDisplayName.Value = ""
                txtEmail.Value = ""
                txtMobile.Value = ""
                txtPassword.Value = ""
                txtRePassword.Value = ""
                chkDashboard.Checked = False
                chkLabResult.Checked = False
                chkReports.Checked = False
                chkResultDupPrint.Checked = False
                chkResultPrint.Checked = False
                hdnLPNSlNo.Value = ""
                ddlHosp.SelectedValue = Session("MHCODE")

                ' AddCustomer runs only after the user row has saved. If it returns False, the
                ' error is shown even though the user save already succeeded.
                If _labPortalBLL.AddCustomer(ddlCustomer.SelectedValue, ddlHospital.SelectedValue) = False Then
                    _genFn.RunScript(Me, "ShowError('Error','Error on Saving');", True)

                Else
                    _genFn.RunScript(Me, "ShowError('Info','Data Saved Successfully');", False)
                    _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtName').focus();", True)
                End If
            Else
                _genFn.RunScript(Me, "ShowError('Error','Error on Saving');", True)
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' Any exception from validation, DTO building or either save is logged, and the user
            ' sees the same generic error.
            _genFn.RunScript(Me, "ShowError('Error','Error on Saving');", True)
        End Try
    End Sub

    ''' <summary>
    ''' CommandArgument carries the row's user serial number. Edit and Delete are checked
    ''' separately, and any other command name does nothing.
    ''' </summary>
    Protected Sub RptView_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptView.ItemCommand
        Try
            If e.CommandName = "Edit" Then

                _genFn.RunScript(Me, "showdiv();", True)
                _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtName').focus();", True)

                divBackground.Visible = True
                divUserEntry.Visible = True

                Dim Dt As DataTable
                ' Loads one user by passing the serial number as the first argument and an empty
                ' WHERE fragment.
                Dt = _labPortalBLL.GetLPUsers(e.CommandArgument.ToString.Trim, "")
                If Not IsNothing(Dt) And Dt.Rows.Count > 0 Then
                    ' Storing the serial number here is what carries it into the LabPortalUserDto
                    ' on the next save.
                    hdnLPNSlNo.Value = e.CommandArgument.ToString

                    ' Each nullable column falls back to the same default btnAddUser sets, such as
                    ' NRU here, an empty string for text, and 1 for active.
                    If IsDBNull(Dt.Rows(0)("type")) = True Then
                        cmbUsertype.Value = "NRU"
                    Else
                        cmbUsertype.Value = Dt.Rows(0)("type")
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_NAME")) = True Then
                        txtName.Value = ""
                    Else
                        txtName.Value = Dt.Rows(0)("LPC_NAME")
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_PASSWORD")) = True Then
                        txtPassword.Value = ""
                    Else
                        ' Both password boxes are filled by client script. JavaScriptStringEncode
                        ' keeps a quote or backslash in the stored value from ending the string
                        ' literal. In the null branch, only txtPassword is cleared and
                        ' txtRePassword keeps its current value.
                        _genFn.RunScript(Me, "$('input[id*=txtRePassword]').val('" & HttpUtility.JavaScriptStringEncode(Dt.Rows(0)("LPC_PASSWORD")) & "')", True)
                        _genFn.RunScript(Me, "$('input[id*=txtPassword]').val('" & HttpUtility.JavaScriptStringEncode(Dt.Rows(0)("LPC_PASSWORD")) & "')", True)
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_DISPLAYNAME")) = True Then
                        txtDisplayName.Value = ""
                    Else
                        txtDisplayName.Value = Dt.Rows(0)("LPC_DISPLAYNAME")
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_MOBILE")) = True Then
                        txtMobile.Value = ""
                    Else
                        txtMobile.Value = Dt.Rows(0)("LPC_MOBILE")
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_EMAIL")) = True Then
                        txtEmail.Value = ""
                    Else
                        txtEmail.Value = Dt.Rows(0)("LPC_EMAIL")
                    End If
                    If IsDBNull(Dt.Rows(0)("LPN_ACTIVE")) = True Then
                        cmbactive.Value = "1"
                    Else
                        cmbactive.Value = Dt.Rows(0)("LPN_ACTIVE")

                    End If
                    ' A stored RH_CODE selects the reference hospital and looks up customers for
                    ' that code. The first customer's CustID is selected, or the placeholder if
                    ' none match. With no RH_CODE, both lists stay as they were.
                    If IsDBNull(Dt.Rows(0)("RH_CODE")) = False Then
                        ddlHospital.SelectedValue = Dt.Rows(0)("RH_CODE")

                        Dim dtcus As DataTable
                        dtcus = _labPortalBLL.GetCustomer(Dt.Rows(0)("RH_CODE"))
                        If dtcus.Rows.Count > 0 Then
                            ddlCustomer.SelectedValue = dtcus.Rows(0)("CustID")
                        Else
                            ddlCustomer.SelectedIndex = 0
                        End If
                    End If

                    If IsDBNull(Dt.Rows(0)("MH_CODE")) = False Then
                        ddlHosp.SelectedValue = Dt.Rows(0)("MH_CODE")
                    End If

                    ' A flag is unchecked only when it is null or exactly "N"; any other stored
                    ' value checks the box.
                    If IsDBNull(Dt.Rows(0)("LPC_DASHBOARD")) = True OrElse Dt.Rows(0)("LPC_DASHBOARD") = "N" Then
                        chkDashboard.Checked = False
                    Else
                        chkDashboard.Checked = True
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_LABRESULT")) = True OrElse Dt.Rows(0)("LPC_LABRESULT") = "N" Then
                        chkLabResult.Checked = False
                    Else
                        chkLabResult.Checked = True
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_LABPRINT")) = True OrElse Dt.Rows(0)("LPC_LABPRINT") = "N" Then
                        chkResultPrint.Checked = False
                    Else
                        chkResultPrint.Checked = True
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_LABDUPLPRINT")) = True OrElse Dt.Rows(0)("LPC_LABDUPLPRINT") = "N" Then
                        chkResultDupPrint.Checked = False
                    Else
                        chkResultDupPrint.Checked = True
                    End If
                    If IsDBNull(Dt.Rows(0)("LPC_REPORTS")) = True OrElse Dt.Rows(0)("LPC_REPORTS") = "N" Then
                        chkReports.Checked = False
                    Else
                        chkReports.Checked = True
                    End If

                End If
            End If
            ' After a successful delete, FillRepeater rebuilds the grid so the removed user no
            ' longer appears.
            If e.CommandName = "Delete" Then
                If _labPortalBLL.DeleteUser(e.CommandArgument.ToString.Trim) = True Then
                    _genFn.RunScript(Me, "ShowError('Info','Data Deleted Successfully');", False)
                    FillRepeater()
                Else
                    _genFn.RunScript(Me, "ShowError('Error','Error on deletion');", True)
                End If
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid, hides the entry panel, and resets the form to the same defaults as
    ''' btnAddUser, including clearing the hidden serial number.
    ''' </summary>
    Protected Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        FillRepeater()
        divBackground.Visible = False
        divUserEntry.Visible = False

        cmbUsertype.Value = "NRU"
        cmbactive.Value = 1
        txtName.Value = ""
        txtDisplayName.Value = ""
        txtEmail.Value = ""
        txtMobile.Value = ""
        txtPassword.Value = ""
        txtRePassword.Value = ""
        chkDashboard.Checked = False
        chkLabResult.Checked = False
        chkReports.Checked = False
        chkResultDupPrint.Checked = False
        chkResultPrint.Checked = False
        hdnLPNSlNo.Value = ""

        infodiv.Visible = False
        ' Both session selections depend only on ddlHosp having items; ddlHospital's own item
        ' count is not checked.
        If ddlHosp.Items.Count > 0 Then
            ddlHosp.SelectedValue = Session("MHCODE")
            ddlHospital.SelectedValue = Session("LPRHCode")
        End If
    End Sub


    ''' <summary>
    ''' Performs the same steps as btnClose_Click for the remarks close button, so any change to one
    ''' reset sequence must be repeated in the other.
    ''' </summary>
    Protected Sub btnCloseRemarks_Click(sender As Object, e As EventArgs) Handles btnCloseRemarks.Click
        FillRepeater()
        divBackground.Visible = False
        divUserEntry.Visible = False

        cmbUsertype.Value = "NRU"
        cmbactive.Value = 1
        txtName.Value = ""
        txtDisplayName.Value = ""
        txtEmail.Value = ""
        txtMobile.Value = ""
        txtPassword.Value = ""
        txtRePassword.Value = ""
        chkDashboard.Checked = False
        chkLabResult.Checked = False
        chkReports.Checked = False
        chkResultDupPrint.Checked = False
        chkResultPrint.Checked = False
        hdnLPNSlNo.Value = ""

        infodiv.Visible = False
        If ddlHosp.Items.Count > 0 Then
            ddlHosp.SelectedValue = Session("MHCODE")
            ddlHospital.SelectedValue = Session("LPRHCode")
        End If
    End Sub

    ''' <summary>
    ''' Opens the entry panel with an empty form. Clearing hdnLPNSlNo means the next save carries no
    ''' serial number. Unlike the close handlers, the session selections here are set without an
    ''' item-count check.
    ''' </summary>
    Protected Sub btnAddUser_Click(sender As Object, e As EventArgs) Handles btnAddUser.Click
        divBackground.Visible = True
        divUserEntry.Visible = True

        cmbUsertype.Value = "NRU"
        cmbactive.Value = 1
        txtName.Value = ""
        txtDisplayName.Value = ""
        txtEmail.Value = ""
        txtMobile.Value = ""
        txtPassword.Value = ""
        txtRePassword.Value = ""
        chkDashboard.Checked = False
        chkLabResult.Checked = False
        chkReports.Checked = False
        chkResultDupPrint.Checked = False
        chkResultPrint.Checked = False
        hdnLPNSlNo.Value = ""


        infodiv.Visible = False
        ddlHosp.SelectedValue = Session("MHCODE")
        ddlHospital.SelectedValue = Session("LPRHCode")
        ' The panel is opened client-side as well as by making it server-visible, and the name
        ' field is focused once it is shown.
        _genFn.RunScript(Me, "showdiv();", True)
        _genFn.RunScript(Me, "$('#ContentPlaceHolder1_txtName').focus();", True)
    End Sub
End Class
