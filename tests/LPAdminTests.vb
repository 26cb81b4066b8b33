''' <summary>The admin page's jobs, each through the running site (start.sh) as a browser drives it.</summary>
Public Class LPAdminTests

    <Fact>
    Public Sub SignInGate()
        ' Without a session the page redirects to Login.aspx. The final sign-in depends on a user
        ' admin with password admin already being in the database.
        Dim site As New LPSite
        site.Open(LPSite.Page)
        Assert.Equal("/Login.aspx", site.Url)
        site.SignIn("admin", "wrong")
        Assert.Contains("Wrong name or password", site.Html)
        site.SignIn("admin", "admin")
        Assert.Equal(LPSite.Page, site.Url)
        Assert.Contains("btnAddUser", site.Html)
    End Sub

    <Fact>
    Public Sub UserListShowsWhatTheUserTypeMaySee()
        Dim rh = Db.NewReferenceHospital()
        Dim super = Db.NewUser("SUP", rh), admin = Db.NewUser("ADM", rh), inactive = Db.NewUser("NRU", rh, active:=0), elsewhere = Db.NewUser("NRU", "R01")

        Dim site = LPSite.SignedIn(super)
        Assert.Null(site.RowControl(super, "btnedit"))
        ' Checks the column order within the row: the name, then the reference hospital name (Lab
        ' plus its code), then the type, then Yes for an active user. The inactive user shows No.
        Assert.Matches(admin & "\s*</td>\s*<td[^>]*>\s*Lab " & rh & "\s*</td>\s*<td[^>]*>\s*ADM\s*</td>\s*<td[^>]*>\s*Yes\s*<", site.Html)
        Assert.Matches(inactive & "(.|\s)*?NRU\s*</td>\s*<td[^>]*>\s*No\s*<", site.Html)
        Assert.NotNull(site.RowControl(elsewhere, "btnedit"))
        Assert.True(site.Ran("SetDatatable();"))
        site.Click("btnAddUser", image:=True)
        Assert.Contains("value=""SUP""", site.Html)
        ' NewReferenceHospital gives its customer the hospital's own code as CustID, so both
        ' selects preselect the signed-in user's rh.
        Assert.Equal(rh, site.Field("ddlCustomer"))
        Assert.Equal(rh, site.Field("ddlHospital"))

        site = LPSite.SignedIn(admin)
        ' An ADM may edit only non-SUP users of its own reference hospital other than itself,
        ' inactive ones included.
        Assert.NotNull(site.RowControl(inactive, "btnedit"))
        Assert.Null(site.RowControl(super, "btnedit"))
        Assert.Null(site.RowControl(elsewhere, "btnedit"))
        Assert.Null(site.RowControl(admin, "btnedit"))
        site.Click("btnAddUser", image:=True)
        Assert.DoesNotContain("value=""SUP""", site.Html)
        ' Field returns Nothing when FormFields skips a select, so for ADM the hospital and
        ' customer selects are absent or disabled.
        Assert.Null(site.Field("ddlHosp"))
        Assert.Null(site.Field("ddlHospital"))
        Assert.Null(site.Field("ddlCustomer"))

        ' A fresh hospital whose only user is the signed-in ADM leaves nothing to list.
        site = LPSite.SignedIn(Db.NewUser("ADM", Db.NewReferenceHospital()))
        Assert.Contains("No Data Found", site.Html)
        Assert.DoesNotContain("lstrow", site.Html)
    End Sub

    <Fact>
    Public Sub AddOpensTheEmptyDialogWithTheSessionsHospitals()
        Dim rh = Db.NewReferenceHospital()
        Dim site = LPSite.SignedIn(Db.NewUser("SUP", rh))
        Assert.DoesNotContain("divUserEntry""", site.Html)
        site.Click("btnAddUser", image:=True)
        Assert.Contains("divUserEntry""", site.Html)
        Assert.True(site.Ran("showdiv();"))
        Assert.Equal("", site.Field("txtName"))
        ' H02 is the hospital that NewUser stores for every user, so ddlHosp is preselected from
        ' the signed-in user's session value.
        Assert.Equal("H02", site.Field("ddlHosp"))
        Assert.Equal(rh, site.Field("ddlHospital"))
    End Sub

    ''' <summary>
    ''' Counts rows with the name: zero proves a rejected save stored nothing, and one proves an
    ''' edit added no duplicate.
    ''' </summary>
    Private Shared Function Count(name As String) As Long
        Return Db.Scalar("SELECT count(*) FROM LABPORTALUSER WHERE LPC_NAME = $1", name)
    End Function

    <Fact>
    Public Sub SaveWarnsOfEachMissingFieldThenStoresTheUser()
        Dim rh = Db.NewReferenceHospital(), customer = Db.NewReferenceHospital()
        Dim site = LPSite.SignedIn(Db.NewUser("SUP", rh))
        site.Click("btnAddUser", image:=True)
        Dim name = "new" & rh
        Dim full As New Dictionary(Of String, String) From {{"txtName", name}, {"ddlHosp", "H01"}, {"ddlCustomer", customer},
            {"ddlHospital", rh}, {"txtPassword", "secret"}, {"txtRePassword", "secret"}}
        ' A snapshot of the empty dialog's fields. fill restores it and then applies full, so each
        ' round starts from one complete form.
        Dim form = site.Fields
        Dim fill = Sub()
                       site.Fields = New Dictionary(Of String, String)(form)
                       For Each pair In full : site.SetField(pair.Key, pair.Value) : Next
                   End Sub
        For Each missing In {"txtName:Please Enter Name", "ddlHosp:Please Select  Hospital", "ddlCustomer:Please Select  Customer",
                             "ddlHospital:Please Select Reference Hospital", "txtPassword:Please Enter Password",
                             "txtRePassword:Please Retype Password", "txtRePassword=other:Password Mismatch"}
            ' Each entry is field:message or field=value:message. For txtRePassword=other:Password
            ' Mismatch, parts(1) is the message and field(1) is other, which is posted instead of
            ' a blank.
            Dim parts = missing.Split(":"c), field = parts(0).Split("="c)
            fill()
            ' Without an explicit value, text boxes are blanked and selects get the placeholder
            ' item. The warning texts, double spaces included, must match exactly.
            site.SetField(field(0), If(field.Length > 1, field(1), If(field(0).StartsWith("txt"), "", "----Select-----")))
            site.Click("btSave")
            Assert.True(site.Ran("ShowError('Warning','" & parts(1) & "')"), missing)
            Assert.Equal(0L, Count(name))
        Next

        fill()
        site.SetField("txtDisplayName", "New User")
        site.SetField("chkDashboard", "on")
        site.SetField("chkReports", "on")
        site.SetField("cmbUsertype", "ADM")
        site.Click("btSave")
        Assert.True(site.Ran("ShowError('Info','Data Saved Successfully')"))
        Assert.False(site.Ran("Error on Saving"))
        Assert.Equal("", site.Field("txtName"))
        ' Checked boxes store Y and absent ones N, in the order dashboard, lab print, lab result,
        ' duplicate print, reports. The user is stored as active, with the chosen hospital and
        ' reference hospital.
        Assert.Equal(name & "|secret|New User|ADM|1|H01|" & rh & "|Y|N|N|N|Y", Db.Text("SELECT concat_ws('|', LPC_NAME, LPC_PASSWORD, LPC_DISPLAYNAME, " &
            "LPC_USERTYPE, LPN_ACTIVE, MH_CODE, RH_CODE, LPC_DASHBOARD, LPC_LABPRINT, LPC_LABRESULT, LPC_LABDUPLPRINT, LPC_REPORTS) FROM LABPORTALUSER WHERE LPC_NAME = $1", name))
        ' Save also links the chosen customer to the reference hospital.
        Assert.Equal(rh, Db.Text("SELECT RH_CODE FROM CUSTOMER WHERE CustID = $1", customer))

        ' The customer is gone by the time of Save: the customer link fails, and only the error shows.
        full("txtName") = name & "b"
        fill()
        ' With the customer deleted, AddCustomer's UPDATE matches no row, so Execute returns
        ' False.
        Db.Scalar("DELETE FROM CUSTOMER WHERE CustID = $1", customer)
        site.Click("btSave")
        Assert.True(site.Ran("ShowError('Error','Error on Saving')"))
        Assert.False(site.Ran("Data Saved Successfully"))
    End Sub

    <Fact>
    Public Sub EditFillsTheDialogAndSaveUpdatesTheUser()
        Dim rh = Db.NewReferenceHospital()
        Dim site = LPSite.SignedIn(Db.NewUser("SUP", rh))
        Dim name = Db.NewUser("NRU", rh, dashboard:="Y")
        ' One NULL flag and one Y flag test how the edit dialog maps stored values onto its boxes.
        Db.Scalar("UPDATE LABPORTALUSER SET LPC_LABRESULT = NULL, LPC_REPORTS = 'Y' WHERE LPC_NAME = $1", name)
        ' Reopening the page makes the list include the user created after sign-in.
        site.Open(LPSite.Page)
        site.Click(site.RowControl(name, "btnedit"), image:=True)
        Assert.Equal(name, site.Field("txtName"))
        Assert.True(site.Ran("$('input[id*=txtRePassword]').val('pw')"))
        Assert.True(site.Ran("$('input[id*=txtPassword]').val('pw')"))
        Assert.True(site.Ran("showdiv();"))
        Assert.Equal("on", site.Field("chkDashboard"))
        Assert.Null(site.Field("chkLabResult"))
        Assert.Null(site.Field("chkResultPrint"))
        Assert.Equal("on", site.Field("chkReports"))
        Assert.Equal(rh, site.Field("ddlCustomer"))
        Assert.Equal("H02", site.Field("ddlHosp"))

        ' The client runs no scripts, so it posts the passwords that the edit scripts would have
        ' written.
        site.SetField("txtPassword", "pw")
        site.SetField("txtRePassword", "pw")
        site.SetField("txtMobile", "5550100")
        site.Click("btSave")
        Assert.True(site.Ran("Data Saved Successfully"))
        Assert.Equal(1L, Count(name))
        Assert.Equal("5550100", Db.Text("SELECT LPC_MOBILE FROM LABPORTALUSER WHERE LPC_NAME = $1", name))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheUserAndRefreshesTheList()
        Dim rh = Db.NewReferenceHospital()
        Dim site = LPSite.SignedIn(Db.NewUser("SUP", rh))
        Dim name = Db.NewUser("NRU", rh)
        site.Open(LPSite.Page)
        ' Clicks the row's delete image button. Afterwards the refreshed list no longer holds the
        ' row.
        site.Click(site.RowControl(name, "btnDelete"), image:=True)
        Assert.True(site.Ran("Data Deleted Successfully"))
        Assert.Equal(0L, Count(name))
        Assert.Null(site.RowControl(name, "btnedit"))
    End Sub

    <Fact>
    Public Sub CloseHidesAndClearsTheDialogAndRefreshesTheList()
        Dim rh = Db.NewReferenceHospital()
        Dim site = LPSite.SignedIn(Db.NewUser("SUP", rh))
        ' btnClose is a plain button and btnCloseRemarks an image button, so only the latter is
        ' clicked as an image.
        For Each close In {"btnClose", "btnCloseRemarks"}
            site.Click("btnAddUser", image:=True)
            site.SetField("txtName", "typed")
            ' The user is created while the dialog is open, so its row showing after Close proves
            ' the list was reloaded. Reopening the dialog then shows the typed name cleared.
            Dim name = Db.NewUser("NRU", rh)
            site.Click(close, image:=close = "btnCloseRemarks")
            Assert.DoesNotContain("divUserEntry""", site.Html)
            Assert.NotNull(site.RowControl(name, "btnedit"))
            site.Click("btnAddUser", image:=True)
            Assert.Equal("", site.Field("txtName"))
            site.Click("btnClose")
        Next
    End Sub

    <Fact>
    Public Sub FailureInAHandlerIsLoggedAndThePageStillAnswers()
        Dim root = AppContext.BaseDirectory
        ' Walks up from the test output to the folder holding src/web.config, where the site's
        ' App_Data log lives.
        While Not File.Exists(Path.Combine(root, "src", "web.config")) : root = Path.GetDirectoryName(root) : End While
        Dim log = Path.Combine(root, "src", "App_Data", "LabPortal.log")
        ' Only text appended after this length is searched, so entries from earlier runs cannot
        ' satisfy the assertion.
        Dim before = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        Dim rh = Db.NewReferenceHospital()
        Dim site = LPSite.SignedIn(Db.NewUser("SUP", rh))
        site.Click("btnAddUser", image:=True)
        ' Every field is valid except the hidden record number, which is not a number and makes
        ' the save handler fail.
        For Each pair In {"txtName=x" & rh, "ddlCustomer=" & rh, "txtPassword=pw", "txtRePassword=pw", "hdnLPNSlNo=not a number"}
            site.SetField(pair.Split("="c)(0), pair.Split("="c)(1))
        Next
        site.Click("btSave")
        Assert.Equal(0L, Count("x" & rh))
        Assert.Contains("Method : btSave_Click", File.ReadAllText(log).Substring(before))
        site.Click("btnClose")
        Assert.Contains("lstrow", site.Html)
    End Sub
End Class
