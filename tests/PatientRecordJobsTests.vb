Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.Domain

''' <summary>Revisit, update, cancel, linked patients and photo refresh over HTTP (seed rows of db/seed/65_patient_records.sql: OP900101 registered in
''' 2024, OP900102 ten days ago with a photo, OP900103 for updates, OP900104-OP900107 with visits that cannot be cancelled),
''' then the renewal and cancel rules they rest on.</summary>
Public Class PatientRecordJobsTests
    ''' <summary>
    ''' Name prefix of the registration repeater row the doctor is entered in.
    ''' </summary>
    Private Const Footer As String = "RptRegistration$ctl01$"

    ''' <summary>Opens the page for a revisit and finds the patient, as the search does.</summary>
    Private Shared Function Revisit(ByVal ptNo As String) As Site
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=V")
        ' The number is posted in both txtPatientID and hfPatientID, as the search fills them.
        browser.PostBack("btPatientSearch", Values("txtPatientID", ptNo, "hfPatientID", ptNo))
        Return browser
    End Function

    ''' <summary>Chooses the doctor's morning session in the footer row and adds the row.</summary>
    Private Shared Sub AddDoctor(ByVal browser As Site, Optional ByVal doCode As String = "1", Optional ByVal doctor As String = "DR. AHMED ALI")
        ' The doctor code goes in the footer's hidden fields and in page-level hfDoCode, with the
        ' name in txtDoctor.
        browser.PostBack("btDoctor", Values(Footer & "hidFootDoCode", doCode, Footer & "hdfFootDoctor", doCode, "hfDoCode", doCode, Footer & "txtDoctor", doctor))
        ' The session is posted after the doctor's postback has filled the row. Session code 1 is
        ' shown as MORNING.
        browser.PostBack("btSession", Values("hfSessionCode", "1", Footer & "hidFootSession", "1", Footer & "hdffootSessionCode", "1", Footer & "txtSession", "MORNING"))
        ' Clicks the footer's imgAdd by its coordinates, which moves the chosen doctor and session
        ' into a row.
        browser.PostBack("", Values(Footer & "imgAdd.x", "1", Footer & "imgAdd.y", "1"))
    End Sub

    ''' <summary>Saves as the page does: btnreg checks, then its cash dialog clicks btnadvsav.</summary>
    Private Shared Sub Save(ByVal browser As Site, Optional ByVal entered As Dictionary(Of String, String) = Nothing)
        browser.PostBack("btnreg", entered)
        ' The same values are posted to btnadvsav as to btnreg, so the save sees what was checked.
        browser.PostBack("btnadvsav", entered)
        ' Every caller of Save fails here unless the page reports the visit saved.
        Assert.Contains("Visit saved.", Messages(browser))
    End Sub

    ''' <summary>Opens the visit as the visit search does and cancels it; the page's message.</summary>
    Private Shared Function CancelVisit(ByVal ptNo As String, ByVal rpcSlno As String, ByVal visitSlno As String) As String
        Dim browser = Site.SignedIn()
        ' Opens the visit as the visit search does, by patient number, receipt serial and visit
        ' serial.
        browser.Request(Site.Page & "?from=OPVisitEntrySearch&ptno=" & ptNo & "&rpcslno=" & rpcSlno & "&vscslno=" & visitSlno)
        ' hdnreason carries the cancel reason that the button posts with it.
        browser.PostBack("btDeletePatient", Values("hdnreason", "test"))
        Return Messages(browser)
    End Function

    <Fact>
    Public Sub RevisitOfALapsedRegistrationChargesTheRenewalAndShowsTheLastVisit()
        Dim browser = Revisit("OP900101")
        ' Before any doctor is chosen, the lapsed registration shows the hospital's renewal fee.
        Assert.Equal("50.00", browser.Fields()("txtRegRenewalAmt"))
        AddDoctor(browser)
        ' Once doctor 1's row is added, his renewal fee of 75 replaces 50.00. This value is not
        ' formatted to two decimals.
        Assert.Equal("75", browser.Fields()("txtRegRenewalAmt"))
        Save(browser)
        ' Receipt and visit serials are read from hidden fields after the save; they are needed to
        ' cancel later.
        Dim receipt = browser.Fields()("hdnrpcslno"), visit = browser.Fields()("hdnvisitslno")
        browser.PostBack("btnlastvisit")
        ' In the last visit table, the doctor's row is followed by two other cells, then 300.00,
        ' then the 75.00 renewal, then an empty refund label.
        Assert.Matches("DR\. AHMED ALI\s*</td>(\s*<td[^>]*>[^<]*</td>){2}\s*<td[^>]*>\s*300\.00\s*</td>\s*<td[^>]*>\s*75\.00\s*</td>\s*<td>\s*<label class=""lblRefundInd""[^>]*></label>", browser.Html)
        ' With the renewal just paid, a new revisit charges none.
        Assert.Equal("0.00", Revisit("OP900101").Fields()("txtRegRenewalAmt"))
        Assert.Equal("Visit cancelled successfully.", CancelVisit("OP900101", receipt, visit))
        ' Cancelling the visit also undoes its renewal, so the 50.00 fee is due again.
        Assert.Equal("50.00", Revisit("OP900101").Fields()("txtRegRenewalAmt"))
        ' With no fee row for the last visit's doctor, his row still comes back, at no consultation fee.
        Dim db As New ClassDbFunctions
        ' Moves doctor 1's fee rows to another hospital code so that none is found. Finally puts
        ' them back even if Revisit throws, so the other tests still find his fees.
        db.ExecuteNonQuery("update doctorfee set mh_code = 'none' where do_code = '1'")
        Try
            browser = Revisit("OP900104")
        Finally
            db.ExecuteNonQuery("update doctorfee set mh_code = '1' where mh_code = 'none'")
        End Try
        ' The footer row still holds doctor 1, with a consultation fee of 0.
        Assert.Equal({"1", "0"}, {browser.Fields()(Footer & "hidDoCode"), browser.Fields()(Footer & "hidConsultFee")})
    End Sub

    <Fact>
    Public Sub ChangedAddressAndPhoneAreStoredAndShownOnReload()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?from=Patientsearch&ptno=OP900103")
        ' Clock ticks give a new address and phone each run, so the reload proves this run's
        ' values were stored. The phone is 05 followed by eight digits.
        Dim address = "VILLA " & DateTime.Now.Ticks Mod 100000, phone = "05" & (DateTime.Now.Ticks Mod 100000000).ToString("00000000")
        Dim edited = Values("txtAddress1", address, "txtMobile", phone, "txtAgeYears", "36", "txtAgeMonths", "0", "txtAgeDays", "0")
        browser.PostBack("btnreg", edited)
        ' btnreg answers with script that clicks btnadvsav. The test then posts btnadvsav itself
        ' with the same edits.
        Assert.Contains("$('#btnadvsav').click();", browser.Html)
        browser.PostBack("btnadvsav", edited)
        Assert.Equal("Patient details updated.", Messages(browser))
        ' The reload posts empty address and phone, so the values shown must come from the stored
        ' patient.
        browser.PostBack("btReloadPatientData", Values("txtAddress1", "", "txtMobile", ""))
        Assert.Equal(address, browser.Fields()("txtAddress1"))
        Assert.Equal(phone, browser.Fields()("txtMobile"))
    End Sub

    <Fact>
    Public Sub SavedVisitIsCancelledOnce()
        Dim browser = Revisit("OP900102")
        AddDoctor(browser)
        Save(browser)
        Dim receipt = browser.Fields()("hdnrpcslno"), visit = browser.Fields()("hdnvisitslno")
        Assert.Equal("Visit cancelled successfully.", CancelVisit("OP900102", receipt, visit))
        ' A second cancel of the same receipt and visit is refused with Already cancelled.
        Assert.Equal("Already cancelled.", CancelVisit("OP900102", receipt, visit))
    End Sub

    <Fact>
    Public Sub CancellingARegistrationWithOrWithoutADoctorCancelsThePatient()
        ' Runs once with a doctor row and once with registration only. Each pass uses its own
        ' mobile number.
        For Each withDoctor In {True, False}
            Dim browser = Site.SignedIn()
            browser.Request(Site.Page & "?Type=R")
            If withDoctor Then AddDoctor(browser)
            Dim patient = Values("txtFirstName", "TARIQ", "txtSurname", "SALEM", "cmbGender", "M", "txtDOB", "01/01/1990", "txtAgeYears", "36",
                                 "txtAgeMonths", "0", "txtAgeDays", "0", "txtMobile", If(withDoctor, "0507770001", "0507770002"), "txtNationality", "EMIRATI", "hidNationality", "1", "txtAddress1", "JAFLIYA", "chkNAEmail", "on")
            Save(browser, patient)
            Dim fields = browser.Fields()
            ' Reopens the saved registration by patient number, receipt serial and visit serial,
            ' as the patient search does.
            browser.Request(Site.Page & "?from=Patientsearch&ptno=" & fields("txtPatientID") & "&rpcslno=" & fields("hdnrpcslno") & "&vscslno=" & fields("hdnvisitslno"))
            Assert.Equal("TARIQ", browser.Fields()("txtFirstName"))
            browser.PostBack("btDeletePatient", Values("hdnreason", "test"))
            Assert.Equal("Cancelled successfully.", Messages(browser))
            browser.Request(Site.Page & "?from=Patientsearch&ptno=" & fields("txtPatientID"))
            ' After the cancel, opening the same number loads no first name.
            Assert.Equal("", browser.Fields()("txtFirstName"))
        Next
    End Sub

    <Fact>
    Public Sub LinkedPatientsAreListedAndOneIsLoaded()
        Dim browser = Revisit("OP900101")
        ' The linked patients table lists OP900102 in its radio value, followed by her name cell.
        Assert.Matches("value=""OP900102"" />\s*</td>\s*<td[^>]*>\s*LEILA SAAD\s*</td>", browser.Html)
        Assert.Matches(">\s*SPOUSE\s*</td>", browser.Html)
        ' btlinked loads the linked patient whose number is posted in hfPatientID.
        browser.PostBack("btlinked", Values("hfPatientID", "OP900102"))
        Assert.Equal("OP900102", browser.Fields()("txtPatientID"))
        Assert.Equal("LEILA", browser.Fields()("txtFirstName"))
    End Sub

    <Fact>
    Public Sub PhotoRefreshShowsTheStoredPhotoOrThePlaceholder()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=V")
        ' btnCloseImgUpload refreshes the photo for the number posted in txtPatientID.
        browser.PostBack("btnCloseImgUpload", Values("txtPatientID", "OP900102"))
        ' The stored photo's src contains a backslash before the file name, which the pattern
        ' matches literally.
        Dim photo = Regex.Match(browser.Html, "<img src=""([^""]*PatientPhoto\\OP900102\.jpg)"" id=""imgPhoto""").Groups(1).Value
        browser.PostBack("btnCloseImgUpload", Values("txtPatientID", "OP900104"))
        Assert.Contains("<img src=""../Img/nophoto.png"" id=""imgPhoto""", browser.Html)
        ' Both images are there, at the addresses a browser makes of them (backslashes as slashes, relative to /OP/).
        For Each image In {photo.Replace("\", "/"), "/Img/nophoto.png"}
            ' A new Site is not signed in, so both images must be served without a session and
            ' with an image content type.
            Assert.StartsWith("image/", New Site().Request(image).ContentType)
        Next
    End Sub

    ''' <summary>
    ''' In days, 365 days later is still within the period and the next day is due. In months, one
    ''' month from the 31st runs to the end of February and falls due the day after. In years, one
    ''' year from 29 February runs to 28 February and falls due on 1 March.
    ''' </summary>
    <Theory>
    <InlineData("2024-06-01", "2025-06-01", 365, "D", False)>
    <InlineData("2024-06-01", "2025-06-02", 365, "D", True)>
    <InlineData("2024-01-31", "2024-02-29", 1, "M", False)>
    <InlineData("2024-01-31", "2024-03-01", 1, "M", True)>
    <InlineData("2024-02-29", "2025-02-28", 1, "Y", False)>
    <InlineData("2024-02-29", "2025-03-01", 1, "Y", True)>
    Public Sub RenewalFallsDueTheDayAfterTheRenewalPeriod(ByVal renewed As String, ByVal today As String, ByVal period As Integer, ByVal periodType As String, ByVal due As Boolean)
        ' True means the renewal is due on the given day.
        Assert.Equal(due, New RegistrationBLL().GettingRenewalDate(Date.Parse(renewed), Date.Parse(today), period, periodType))
    End Sub

    <Fact>
    Public Sub RenewalFeeWithADoctorGoesByTheValidityDaysOfTheSchemeElseOfThePatientType()
        ' OP900106 paid Dr. Ahmed Ali's renewal 100 days ago; the GENERAL type is valid 365 days, the schemes 180 (1) and 90 (2) days.
        Dim registration As New RegistrationBLL
        ' On day 100 with no scheme, the 365-day patient type still holds, so the fee is 0. Scheme
        ' 2's 90 days have passed, so 75 is charged. Scheme 1's 180 days have passed 100 days
        ' later, at day 200, so 60 is charged.
        Assert.Equal(0.0, registration.RegistrationRenewalFee("OP900106", "1", Date.Today, "", "G", "1"))
        Assert.Equal(75.0, registration.RegistrationRenewalFee("OP900106", "1", Date.Today, "2", "G", "1"))
        Assert.Equal(60.0, registration.RegistrationRenewalFee("OP900106", "1", Date.Today.AddDays(100), "1", "G", "1"))
    End Sub

    <Theory>
    <InlineData("OP900101", "1", "DR. AHMED ALI", "75")>
    <InlineData("OP900101", "2", "DR. SARA THOMAS", "50.00")>
    <InlineData("OP900102", "1", "DR. AHMED ALI", "0.00")>
    Public Sub LapsedRegistrationIsChargedTheDoctorsRenewalFeeElseTheHospitals(ByVal ptNo As String, ByVal doCode As String, ByVal doctor As String, ByVal fee As String)
        ' OP900101 was registered in 2024 and OP900102 ten days ago; registrations run 365 days.
        Dim browser = Revisit(ptNo)
        AddDoctor(browser, doCode, doctor)
        ' The doctor's fee shows unformatted as 75. The hospital's fee and the zero fee show with
        ' two decimals.
        Assert.Equal(fee, browser.Fields()("txtRegRenewalAmt"))
    End Sub

    <Theory>
    <InlineData("OP900104", "9001", "S9001", "Cannot cancel the visit,LB9002 not yet collected")>
    <InlineData("OP900105", "9003", "S9002", "Cancellation is not possible,Consultation is already started")>
    <InlineData("OP900105", "", "S9004", "The patient has later visits. Cannot cancel.")>
    <InlineData("OP900106", "9004", "S9003", "Cancellation not possible Day Close is done")>
    <InlineData("OP900107", "", "S9005", "Visit cannot cancel.")>
    Public Sub CancelIsRefusedForAVisitThatCannotBeUndone(ByVal ptNo As String, ByVal rpcSlno As String, ByVal visitSlno As String, ByVal message As String)
        ' Each row gives the page's exact refusal, and the message names the condition that blocks
        ' the cancel.
        Assert.Equal(message, CancelVisit(ptNo, rpcSlno, visitSlno))
    End Sub

    <Fact>
    Public Sub UserWithoutTheEditRightIsNotOfferedEditingAndCannotCancel()
        Dim clerk As New Site
        ' Signs in as clerk by posting credentials to the sign-in handler, with the page as
        ' ReturnUrl.
        clerk.Request("/SignIn.ashx?ReturnUrl=" & Web.HttpUtility.UrlEncode(Site.Page), "user=clerk&password=clerk")
        clerk.Request(Site.Page & "?from=Patientsearch&ptno=OP900103")
        Assert.Equal("N", clerk.Fields()("hidPatientEditing"))
        ' For this user, the edit button is hidden by script and the F8 hint is not rendered.
        Assert.Contains("$('#pateditbtn').hide();", clerk.Html)
        Assert.DoesNotContain("F8 &gt; Patient Editing", clerk.Html)
        clerk.PostBack("btDeletePatient", Values("hdnreason", "test"))
        Assert.Equal("User does not have the rights to edit patient", Messages(clerk))
        ' Posting hidPatientEditing as Y does not help, so the right is not taken from the posted
        ' field.
        clerk.PostBack("btDeletePatient", Values("hdnreason", "test", "hidPatientEditing", "Y"))
        Assert.Equal("User does not have the rights to edit patient", Messages(clerk))
    End Sub

End Class
