Imports System.Text.RegularExpressions

''' <summary>Patient search, registration, visit save and doctor choice over HTTP (seed rows of db/seed/36_registration_jobs.sql: patient OP360001, Dr. Huda Kareem (36,
''' fee 200, 5% tax) and Dr. Yusuf Nair (37, fee 150, no tax, on leave), both in the all-day session 36), then the
''' patient number, token, fee and tax, and duplicate-visit rules they rest on.</summary>
Public Class RegistrationJobsTests
    ''' <summary>
    ''' Code, name, department code and department name, in the order Choose posts them.
    ''' </summary>
    Private Shared ReadOnly Huda() As String = {"36", "DR. HUDA KAREEM", "1", "GENERAL MEDICINE"}
    Private Shared ReadOnly Yusuf() As String = {"37", "DR. YUSUF NAIR", "2", "PAEDIATRICS"}

    ''' <summary>The name prefix of the repeater's footer row (the doctor entry), wherever it is rendered.</summary>
    Private Shared Function Footer(ByVal browser As Site) As String
        ' The footer is found by its txtDoctor input, since its ctl number moves as rows are
        ' added.
        Return Regex.Match(browser.Html, "name=""(RptRegistration\$ctl\d+\$)txtDoctor""").Groups(1).Value
    End Function

    Private Shared Function Opened(ByVal query As String) As Site
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & query)
        Return browser
    End Function

    ''' <summary>Picks the doctor in the footer row as its search list does (btDoctor), then the all-day session (btSession);
    ''' returns what btDoctor said. A visit date other than today is typed in first.</summary>
    Private Shared Function Choose(ByVal browser As Site, ByVal doctor() As String, Optional ByVal day As String = Nothing) As String
        Dim f = Footer(browser)
        Dim picked = Values(f & "hidFootDoCode", doctor(0), f & "hdfFootDoctor", doctor(0), "hfDoCode", doctor(0), f & "txtDoctor", doctor(1),
                            f & "hdndpcode", doctor(2), f & "txtdepartment", doctor(3))
        ' The visit date is typed in before btDoctor, so the token and fees are worked out for
        ' that day.
        If day IsNot Nothing Then picked("txtRegDate") = day
        browser.PostBack("btDoctor", picked)
        ' Messages are read right after btDoctor, before the session postback replaces the page.
        Dim said = Messages(browser)
        browser.PostBack("btSession", Values("hfSessionCode", "36", f & "hidFootSession", "36", f & "hdffootSessionCode", "36", f & "txtSession", "ALL DAY"))
        Return said
    End Function

    Private Shared Sub AddRow(ByVal browser As Site)
        ' Both lookups read the same response, so they give the same prefix.
        browser.PostBack("", Values(Footer(browser) & "imgAdd.x", "1", Footer(browser) & "imgAdd.y", "1"))
    End Sub

    ''' <summary>Registers a new patient (with the doctor when given) as the page does: btnreg, then its cash dialog's btnadvsav.</summary>
    Private Shared Function Register(ByVal firstName As String, Optional ByVal doctor() As String = Nothing) As Site
        Dim browser = Opened("?Type=R")
        If doctor IsNot Nothing Then
            Choose(browser, doctor)
            AddRow(browser)
        End If
        browser.PostBack("btnreg", Patient(firstName))
        ' The cash dialog script is only sent when btnreg accepts the entries; without it the save
        ' below cannot run.
        Assert.Contains("ShowCashCollection();", browser.Html)
        ' Posted with no extra values, relying on the fields of the page btnreg returned.
        browser.PostBack("btnadvsav")
        Return browser
    End Function

    Private Shared Function Search(ByVal number As String) As Site
        Dim browser = Opened("")
        ' The number is typed without its OP prefix.
        browser.PostBack("btPatientSearch", Values("txtPatientID", number))
        Return browser
    End Function

    <Fact>
    Public Sub TypedNumberLoadsThePatientAndAnUnknownOneIsReported()
        Dim found = Search("360001").Fields()
        Assert.Equal({"OP360001", "SALMA", "RASHID", "F", "01/12/1988", "0503600001"},
                     {found("txtPatientID"), found("txtFirstName"), found("txtSurname"), found("cmbGender"), found("txtDOB"), found("txtMobile")})
        Dim unknown = Search("999999")
        Assert.Equal("No such patient.", Messages(unknown))
        ' An unknown number leaves the form empty.
        Assert.Equal("", unknown.Fields()("txtFirstName"))
    End Sub

    <Fact>
    Public Sub NewPatientIsSavedAndFoundUnderItsNumber()
        Dim browser = Register("AMAL")
        ' With no doctor, the amount is the registration fee 100 plus its 5% tax: 105.00.
        Assert.Matches("^Visit saved\. Receipt No: OPR\d+, amount 105\.00$", Messages(browser))
        Dim typed = browser.Fields()("txtFirstName")
        Dim found = Search(browser.Fields()("txtPatientID")).Fields()
        Assert.Equal({typed, "AHMED", "M", "01/02/1990", "AL BARSHA", "0501112233"},
                     {found("txtFirstName"), found("txtSurname"), found("cmbGender"), found("txtDOB"), found("txtAddress1"), found("txtMobile")})
        ' A registration fee left empty counts as none.
        Dim noFee = Opened("?Type=R")
        Choose(noFee, Huda)
        AddRow(noFee)
        Dim entered = Patient("NOFEE")
        ' The registration fee field is blanked, and the save must still succeed.
        entered("txtRegRenewalAmt") = ""
        noFee.PostBack("btnreg", entered)
        noFee.PostBack("btnadvsav")
        Assert.StartsWith("Visit saved.", Messages(noFee))
    End Sub

    <Fact>
    Public Sub RegistrationWithoutFirstNameOrGenderIsRefusedAndNothingSaved()
        Dim browser = Opened("?Type=R")
        browser.PostBack("btnreg", Patient(""))
        Assert.Equal("Please enter the first name.", Messages(browser))
        ' An empty first name is refused at btnreg, so the cash dialog is never offered.
        Assert.DoesNotContain("ShowCashCollection();", browser.Html)
        browser = Opened("?Type=R")
        Dim withoutGender = Patient("NOGENDER")
        withoutGender("cmbGender") = ""
        browser.PostBack("btnreg", withoutGender)
        browser.PostBack("btnadvsav")
        ' A blank gender gets past btnreg and is refused at btnadvsav. The number shown afterwards
        ' finds no patient.
        Assert.Equal("Select gender", Messages(browser))
        Assert.Equal("No such patient.", Messages(Search(browser.Fields()("txtPatientID"))))
    End Sub

    <Fact>
    Public Sub VisitIsSavedWithItsTokenFeesAndReceipt()
        Dim browser = Opened("?Type=R")
        Choose(browser, Huda)
        ' The token is read from the footer before the row is added, then compared with the stored
        ' one.
        Dim token = browser.Fields()(Footer(browser) & "txtTimeOrToken")
        AddRow(browser)
        browser.PostBack("btnreg", Patient("HIND"))
        browser.PostBack("btnadvsav")
        ' 315.00 = consultation 200 + its 5% tax 10 + registration 100 + its 5% tax 5.
        Assert.Matches("^Visit saved\. Receipt No: OPR\d+, amount 315\.00$", Messages(browser))
        ' Reopens the saved visit by patient number and visit serial.
        Dim saved = Opened("?from=OPVisitEntrySearch&ptno=" & browser.Fields()("txtPatientID") & "&vscslno=" & browser.Fields()("hdnvisitslno")).Fields()
        Assert.Equal({"36", "36", token, "200.00", "10.00", "100.00", "5.00", "315.00"},
                     {saved("RptRegistration$ctl01$hidDoCode"), saved("RptRegistration$ctl01$hidSessionCode"), saved("RptRegistration$ctl01$hidToken"),
                      saved("RptRegistration$ctl01$hidConsultFee"), saved("RptRegistration$ctl01$hidTaxamt"), saved("txtRegRenewalAmt"), saved("hidRegTaxAmount"), saved("lbltotAmount")})
    End Sub

    <Fact>
    Public Sub ChosenDoctorFillsARowAndRemovingItTakesItsFeesOffTheTotals()
        Dim browser = Opened("?Type=R")
        Choose(browser, Huda)
        Dim f = browser.Fields()
        ' Choosing the doctor fills the footer before any row is added: 200 at 5% gives 10.00.
        Assert.Equal({"200.00", "VAT 5%", "10.00"}, {f("RptRegistration$ctl01$txtConsultFee"), f("RptRegistration$ctl01$txtFootTax"), f("RptRegistration$ctl01$txtFootTaxAmt")})
        AddRow(browser)
        f = browser.Fields()
        ' Gross 300 = consultation 200 + registration 100; tax 15 = 10 + 5.
        Assert.Equal({"GENERAL MEDICINE", "DR. HUDA KAREEM", "ALL DAY", "200.00", "300.00", "15.00"},
                     {f("RptRegistration$ctl01$hiddepartment"), f("RptRegistration$ctl01$hidDoctor"), f("RptRegistration$ctl01$hidSession"),
                      f("RptRegistration$ctl01$hidConsultFee"), f("lblgrossAmt"), f("lbltotaltax")})
        browser.PostBack("", Values("RptRegistration$ctl01$ImageButton1.x", "1", "RptRegistration$ctl01$ImageButton1.y", "1"))
        ' After ImageButton1 on the added row, choosing the same doctor again is refused as a
        ' duplicate.
        Assert.Equal("Duplicate doctor", Choose(browser, Huda))
        browser.PostBack("", Values("RptRegistration$ctl01$imgDelete.x", "1", "RptRegistration$ctl01$imgDelete.y", "1"))
        f = browser.Fields()
        Assert.False(f.ContainsKey("RptRegistration$ctl01$hidDoCode"))
        ' With the row deleted, only the registration fee is left: 100, tax 5, total 105.
        Assert.Equal({"100.00", "5.00", "105.00"}, {f("lblgrossAmt"), f("lbltotaltax"), f("lbltotAmount")})
    End Sub

    <Fact>
    Public Sub PatientNumberShownIsTheOneSavedAndOnlyASaveTakesIt()
        Dim shown = Opened("?Type=R").Fields()("txtPatientID")
        Dim browser = Opened("?Type=R")
        Assert.Equal(shown, browser.Fields()("txtPatientID"))
        ' A btnreg refused for an empty first name does not take the shown number.
        browser.PostBack("btnreg", Patient(""))
        Dim other = Opened("?Type=R")
        Assert.Equal({shown, shown}, {browser.Fields()("txtPatientID"), other.Fields()("txtPatientID")})
        For Each page In {browser, other}
            page.PostBack("btnreg", Patient("SEQ"))
            page.PostBack("btnadvsav")
        Next
        ' The second save finds the number taken and stores its patient under the next one.
        Dim nextNumber = shown.Substring(0, 2) & (CInt(shown.Substring(2)) + 1).ToString("000000")
        Assert.Equal({shown, nextNumber}, {browser.Fields()("txtPatientID"), other.Fields()("txtPatientID")})
        Assert.Equal(other.Fields()("txtFirstName"), Search(nextNumber).Fields()("txtFirstName"))
        ' Each page's patient is found under the number that page ended up with.
        Assert.Equal(browser.Fields()("txtFirstName"), Search(shown).Fields()("txtFirstName"))
    End Sub

    <Fact>
    Public Sub SpecialFeeOfTheSessionIsInTheTotalsAndTheCashAskedAsOnTheReceipt()
        ' Dr. Rana Said (38): fee 200 and every token's special fee 100, each with 5% tax; the registration fee 100 with 5%.
        Dim browser = Opened("?Type=R")
        Choose(browser, {"38", "DR. RANA SAID", "1", "GENERAL MEDICINE"})
        AddRow(browser)
        ' Gross 400 = fee 200 + special fee 100 + registration 100; tax 20 = 5% of each; total
        ' 420.
        Assert.Equal({"400.00", "20.00", "420.00"}, {"lblgrossAmt", "lbltotaltax", "lbltotAmount"}.Select(Function(f) browser.Fields()(f)))
        browser.PostBack("btnreg", Patient("RANA"))
        ' The cash asked is 420, with no decimals.
        Assert.Equal("420", browser.Fields()("txtcashPOP"))
        browser.PostBack("btnadvsav")
        Assert.Matches("^Visit saved\. Receipt No: OPR\d+, amount 420\.00$", Messages(browser))
    End Sub

    <Fact>
    Public Sub DuplicateVisitAndDoctorOnLeaveAreRefused()
        Dim browser = Register("NOOR", Huda)
        Dim number = browser.Fields()("txtPatientID")
        ' Posting btnadvsav a second time on the same page is refused as a duplicate.
        browser.PostBack("btnadvsav")
        Assert.Equal("Duplicate visit entry. Cannot save.", Messages(browser))
        Dim revisit = Opened("?Type=V")
        revisit.PostBack("btPatientSearch", Values("txtPatientID", number))
        revisit.PostBack("btnadvsav")
        ' A revisit of the same patient, saved again from a new page, is refused too.
        Assert.Equal("Duplicate visit entry. Cannot save.", Messages(revisit))
        Dim onLeave = Register("LEAVE", Yusuf)
        Assert.Equal("Doctor is on leave", Messages(onLeave))
        ' The doctor on leave stops the save, so no patient is stored under the number shown.
        Assert.Equal("No such patient.", Messages(Search(onLeave.Fields()("txtPatientID"))))
    End Sub

    <Fact>
    Public Sub TokensRunPerDoctorSessionAndDate()
        Dim first = Opened("?Type=R")
        Choose(first, Huda)
        Dim token = CInt(first.Fields()(Footer(first) & "txtTimeOrToken"))
        AddRow(first)
        first.PostBack("btnreg", Patient("TOKEN"))
        first.PostBack("btnadvsav")
        Assert.StartsWith("Visit saved.", Messages(first))
        Dim tokenOf = Function(doctor() As String, day As Date)
                          Dim browser = Opened("?Type=R")
                          ' The date is formatted with the invariant culture, so the slashes are
                          ' not replaced by the server culture's separator.
                          Choose(browser, doctor, day.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture))
                          Return CInt(browser.Fields()(Footer(browser) & "txtTimeOrToken"))
                      End Function
        ' After one saved visit, the next token for the same doctor and day is one higher. Another
        ' doctor, or the next day, starts again at 1.
        Assert.Equal(token + 1, tokenOf(Huda, Date.Today))
        Assert.Equal(1, tokenOf(Yusuf, Date.Today))
        Assert.Equal(1, tokenOf(Huda, Date.Today.AddDays(1)))
    End Sub

    <Fact>
    Public Sub FeesAndTaxFollowTheDoctorsSettings()
        Dim browser = Opened("?Type=R")
        Choose(browser, Yusuf)
        Dim f = browser.Fields()
        ' A doctor with no tax shows 150.00 and a tax of 0.00.
        Assert.Equal({"150.00", "NO TAX", "0.00"}, {f("RptRegistration$ctl01$txtConsultFee"), f("RptRegistration$ctl01$txtFootTax"), f("RptRegistration$ctl01$txtFootTaxAmt")})
        AddRow(browser)
        f = browser.Fields()
        ' Gross 250 = consultation 150 + registration 100. The tax of 5 is only the registration's
        ' 5%.
        Assert.Equal({"100.00", "250.00", "5.00"}, {f("txtRegRenewalAmt"), f("lblgrossAmt"), f("lbltotaltax")})
    End Sub
End Class
