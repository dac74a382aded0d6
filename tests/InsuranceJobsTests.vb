Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>Jobs over HTTP: patient and payment type and page options, insurance entry, the eligibility check (stand-in
''' members CARD-1001 eligible, CARD-1002 expired, payer PAYER01), schemes; then the co-pay split and policy validity rules.
''' LAYLA MANSOOR (OP101301, db/seed/40_insurance.sql) holds GOLD PLAN policy P1301: co-pay 10%, deductible 50, valid to 2030.</summary>
Public Class InsuranceJobsTests
    ''' <summary>
    ''' After AddDoctor, the added doctor row is ctl01 of the registration repeater.
    ''' </summary>
    Private Const Item As String = "RptRegistration$ctl01$"
    Private Const Layla As String = "OP101301"

    ''' <summary>
    ''' Returns the text of the span with the given id. The result is empty if the span is missing
    ''' or its text starts with markup.
    ''' </summary>
    Private Shared Function Label(ByVal browser As Site, ByVal id As String) As String
        Return Regex.Match(browser.Html, "<span id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    ''' <summary>
    ''' A date offset from today in dd/MM/yyyy under the invariant culture, so the separator is
    ''' always '/' whatever the machine's culture. For example, Day(-1) is yesterday.
    ''' </summary>
    Private Shared Function Day(ByVal offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The tests use R for a new registration and V for a visit of a saved patient.
    ''' </summary>
    Private Shared Function Open(ByVal type As String) As Site
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=" & type)
        Return browser
    End Function

    ''' <summary>Dr. Ahmed Ali (fee 300, 5% tax) in the morning session, added as a row of the doctor repeater.</summary>
    Private Shared Sub AddDoctor(ByVal browser As Site)
        ' btDoctor loads the doctor, btSession loads the session for doctor code 1, and imgAdd
        ' then moves the footer into a row.
        Dim footer = "RptRegistration$ctl01$"
        browser.PostBack("btDoctor", Values(footer & "hidFootDoCode", "1", footer & "txtDoctor", "DR. AHMED ALI", footer & "hdndpcode", "1", footer & "txtdepartment", "GENERAL MEDICINE"))
        browser.PostBack("btSession", Values("hfDoCode", "1", "hfSessionCode", "1", footer & "hidFootSession", "1", footer & "hdffootSessionCode", "1", footer & "txtSession", "MORNING"))
        browser.PostBack("", Values(footer & "imgAdd.x", "1", footer & "imgAdd.y", "1"))
    End Sub

    ''' <summary>A new patient with Dr. Ahmed Ali and a new GOLD PLAN policy whose terms came from btnPolicyDetails (net co-pay 10%, deductible 50),
    ''' paying on OP credit: btnreg shows the patient's share (txtcashPOP) and asks to collect it.</summary>
    Private Shared Function NewInsuredRegistration() As Site
        Dim browser = Open("R")
        ' A random name keeps each run's patient new. The mobile is 05 plus ticks mod 100000000
        ' padded to eight digits, so ticks ending in 1234567 give 0501234567.
        Dim name = "COPAY" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        browser.PostBack("btSex", Values("cmbtitle", "1", "txtFirstName", name, "txtSurname", "TEST", "txtDOB", "15/03/1985", "txtAgeYears", "41", "txtAgeMonths", "0",
            "txtAgeDays", "0", "txtAddress1", name & " STREET", "txtMobile", "05" & (DateTime.Now.Ticks Mod 100000000).ToString("00000000"), "txtEmail", name & "@example.com",
            "txtNationality", "INDIAN", "hidNationality", "2"))
        AddDoctor(browser)
        ' Validity runs from a year ago to a year ahead, so the policy covers today. chkTPA and
        ' the TPA codes post the terms at the TPA level.
        browser.PostBack("btnPolicyDetails", Values("chkInsurance", "on", "hidNewIns", "Y", "cmbPaymentType", "O", "chkTPA", "on", "hidTPACode", "1", "hidTpCode", "1",
            "hidInsurance", "1", "txtInsurance", "GULF HEALTH INSURANCE", "hidPolicy", "1", "txtPolicy", "GOLD PLAN", "txtPolicyNo", "POL-778899",
            "txtInsuValidFrom", Day(-365), "txtInsuValidTo", Day(365)))
        Return browser
    End Function

    <Fact>
    Public Sub PatientTypePaymentTypeAndOptionsSetWhatTheirHandlersSet()
        Dim browser = Open("R")
        ' The S patient type sets the discount limit to 20.
        browser.PostBack("cmbPatientType", Values("cmbPatientType", "S"))
        Assert.Equal("20.00", browser.Fields()("hiddisclimit"))
        browser.PostBack("cmbPatientType", Values("cmbPatientType", "R"))
        ' Returning to R through btnPatientType sets a limit of 50, zeroes the renewal amount, and
        ' writes script that clicks btnschemecunslt.
        browser.PostBack("btnPatientType", Values("hiddisclimit", "", "txtRegRenewalAmt", "100.00"))
        Assert.Equal({"50.00", "0.00"}, {browser.Fields()("hiddisclimit"), browser.Fields()("txtRegRenewalAmt")})
        Assert.Contains("$('#btnschemecunslt').click();", browser.Html)
        browser = Open("R")
        ' Payment type R charges a renewal of 100, and the total of 105 includes 5 of tax.
        browser.PostBack("cmbPaymentType", Values("cmbPaymentType", "R"))
        Assert.Equal({"100.00", "105.00"}, {browser.Fields()("txtRegRenewalAmt"), browser.Fields()("lbltotAmount")})
        ' Posting the tax box empty unchecks it, so tax drops to 0 and the total equals the 100.
        browser.PostBack("chkTaxReqd", Values("chkTaxReqd", ""))
        Assert.Equal({"0.00", "100.00"}, {browser.Fields()("lbltotaltax"), browser.Fields()("lbltotAmount")})
        ' Title code 2 sets the gender to F.
        browser.PostBack("btSex", Values("cmbtitle", "2"))
        Assert.Equal("F", browser.Fields()("cmbGender"))
        browser.PostBack("chkEmergency", Values("chkEmergency", "on"))
        ' The encounter type list is only in the base64 view state. Decoding it shows which types
        ' an emergency visit offers.
        Dim viewState = Encoding.UTF8.GetString(Convert.FromBase64String(browser.Fields()("__VIEWSTATE")))
        Assert.True(viewState.Contains("NO BED + EMERGENCY ROOM") AndAlso Not viewState.Contains("DAY CASE BED"), "encounter types of an emergency visit")
        browser = Open("R")
        AddDoctor(browser)
        ' The general scheme gives 10% off the 300 fee, which is the 30.00 on the row.
        browser.PostBack("btnRadio", Values("hdnschemecode", "1", "txtschemval", "GENERAL SCHEME"))
        Assert.Equal({"10.00", "30.00"}, {browser.Fields()(Item & "hidDisPerc"), browser.Fields()(Item & "hidDisAmt")})
        ' Charting for R removes the doctor row: its hidDoCode field is gone from the form.
        browser.PostBack("cmbChartFor", Values("cmbChartFor", "R"))
        Assert.DoesNotContain(Item & "hidDoCode", browser.Fields().Keys)
    End Sub

    <Fact>
    Public Sub InsuranceEntryListsLoadsAndPricesThePolicyAndAttachesTheCard()
        Dim browser = Open("V")
        ' Row ctl02 is the grid's first data row, the one after the header.
        browser.PostBack("btbindinsurancegrid", Values("txtPatientID", Layla, "hfPatientID", Layla))
        Assert.Equal({"P1301", "POL-1301"}, {browser.Fields()("grdInsurance$ctl02$hidInsSlno"), browser.Fields()("grdInsurance$ctl02$hidPolicyNo")})
        browser.PostBack("btnBindInsurance")
        Assert.Contains("<td>GOLD PLAN</td><td>POL-1301</td><td>GENERAL SCHEME</td><td>31/12/2030</td>", browser.Html)
        ' The number without its OP prefix still finds the same policy.
        browser.PostBack("btnBindInsurance", Values("txtPatientID", "101301"))
        Assert.Contains("<td>GOLD PLAN</td><td>POL-1301</td>", browser.Html)
        browser = Open("R")
        ' btnLoadInsTemp copies saved policy P1301 into the insurance entry fields.
        browser.PostBack("btnLoadInsTemp", Values("txtPatientID", Layla, "hidInsCode", "P1301"))
        Assert.Equal({"1", "POL-1301", "GENERAL SCHEME"}, {"hidInsurance", "txtPolicyNo", "txtScheme"}.Select(Function(f) browser.Fields()(f)))
        browser.PostBack("btnPolicyDetails", Values("hidPolicy", "1", "chkTPA", "on"))
        Assert.Equal({"5000.00", "10.00", "50.00", "Group", "rdoCoPayNet"}, {"txtOPMaxLimit", "txtCoPayPer", "txtDedAmtConsult", "txtInsurType", "radio"}.Select(Function(f) browser.Fields()(f)))
        ' The top-level policy load gives the same terms. N in hidCOPERBASEDONtop goes with the
        ' net radio chosen at 247.
        browser.PostBack("btnPolicyDetailstop", Values("hidInsurancetop", "1", "hidPolicytop", "1", "hidTPACodetop", "1", "chkTPAtop", "on"))
        Assert.Equal({"10.00", "50.00", "N"}, {"hidCoPayPertop", "hidDedAmtConsulttop", "hidCOPERBASEDONtop"}.Select(Function(f) browser.Fields()(f)))
        browser.PostBack("btnAddInsu")
        Assert.Equal("10.00", browser.Fields()("txtCoPayPer"))
        Dim policy = Site.SignedIn()
        ' The web method is called in a separate session, with a JSON body naming the insurance
        ' code and payer.
        policy.Request(Site.Page & "/Validation_Policydetails", "{""paramData"":{""inCode"":""1"",""payId"":""PAYER01""}}", "application/json")
        Assert.Contains("""Pocname"":""GOLD PLAN"",""Pocode"":""1"",""Sccdesc"":""GENERAL SCHEME"",""Sccode"":""1""", policy.Html)
        ' The patient has no folder on the FTP server yet: the card's folder is made with it.
        Dim cards = DocumentJobsTests.Repo(".run/ftp/PatientDocs/" & Layla)
        ' Removing the folder first shows that the upload creates it, rather than the test finding
        ' one left by an earlier run.
        If IO.Directory.Exists(cards) Then IO.Directory.Delete(cards, True)
        Dim boundary = "----card" & Guid.NewGuid().ToString("N"), form As New StringBuilder
        Dim fields = browser.Fields()
        ' btAdd is the target, and FileUpload1 carries the card image in the same multipart post.
        fields("__EVENTTARGET") = "btAdd"
        For Each pair In fields
            form.Append("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & pair.Key & """" & vbCrLf & vbCrLf & pair.Value & vbCrLf)
        Next
        form.Append("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""FileUpload1""; filename=""card.jpg""" & vbCrLf & "Content-Type: image/jpeg" & vbCrLf & vbCrLf & "JPEG" & vbCrLf & "--" & boundary & "--" & vbCrLf)
        browser.Request(Site.Page, form.ToString(), "multipart/form-data; boundary=" & boundary)
        Assert.StartsWith("card_", browser.Fields()("hdnFileName"))
        Assert.True(IO.Directory.Exists(cards & "/PolicyCards"))
        Assert.Contains("id=""imgRemove""", browser.Html)
        ' Clicking imgRemove clears the stored card name and hides the remove button.
        browser.PostBack("", Values("imgRemove.x", "1", "imgRemove.y", "1"))
        Assert.Equal("", browser.Fields()("hdnFileName"))
        Assert.DoesNotContain("id=""imgRemove""", browser.Html)
    End Sub

    <Fact>
    Public Sub EligibilityCheckShowsAnEligibleMemberAndOneWhosePolicyHasLapsed()
        Dim browser = Open("R")
        AddDoctor(browser)
        ' The eligible member, with the name split across first, middle and surname.
        browser.PostBack("btnOnline_Validate", Values("hidInsurance", "1", "txtEmiratesID", "784-1985-1234567-1", "txtFirstName", "AHMED", "txtMidname", "ALI",
            "txtSurname", "HASSAN", "txtDOB", "15/03/1985", "txtPolicyNo", "CARD-1001"))
        Assert.Equal({"Eligible", "Valid Name", "Valid Policy No", "Valid Date Of Birth"}, {"lblOnline_Error", "lblStatus_Online_Ptname", "lblStatus_Online_Policyno", "lblStatus_Online_Dob"}.Select(Function(id) Label(browser, id)))
        Assert.Equal({"1", "POL-5001", "31/12/2030"}, {"hidOnlineValidation", "txtStatus_Policyno", "txtStatus_Validto"}.Select(Function(f) browser.Fields()(f)))
        ' The same name in another case, typed entirely in the first name, is still reported as
        ' valid.
        browser.PostBack("btnOnline_Validate", Values("txtFirstName", "Ahmed Ali", "txtMidname", ""))
        Assert.Equal("Valid Name", Label(browser, "lblStatus_Online_Ptname"))
        ' The lapsed member's answer carries the policy's dates in the error label.
        browser.PostBack("btnOnline_PolicyValidate", Values("txtPolicyNo", "CARD-1002"))
        Assert.Equal("Not Eligible Policy POL-5002 is valid from 01/01/2022 to 31/12/2023", Label(browser, "lblOnline_Error"))
        ' A failed check sets the validation flag back to 0.
        Assert.Equal("0", browser.Fields()("hidOnlineValidation"))
        ' Insurance code 2 has no description, so the check stops with a message and the label
        ' stays empty.
        browser.PostBack("btnOnline_PolicyValidate", Values("hidInsurance", "2", "txtPolicyNo", "CARD-1001"))
        Assert.Equal("Description not found..", Messages(browser))
        Assert.Equal("", Label(browser, "lblOnline_Error"))
    End Sub

    <Fact>
    Public Sub SchemeDoctorAndSchemeConsultationPriceTheVisitUnderTheScheme()
        Dim browser = Open("V")
        ' Scheme doctor pricing for the seeded holder: fee 300, scheme discount 30, and an amount
        ' of 370.00 on the row.
        browser.PostBack("btnSchemeDoctor", Values("txtPatientID", Layla, "hfPatientID", Layla, "hdnschemecode", "1", "txtschemval", "GENERAL SCHEME"))
        Assert.Equal({"1", "300", "30.00", "370.00"}, {"hidDoCode", "hidConsultFee", "hidDisAmt", "hidAmount"}.Select(Function(f) browser.Fields()(Item & f)))
        ' A consultation under her policy, with no scheme, removes the discount and switches
        ' payment to O.
        browser.PostBack("btnschemecunslt", Values("hfInsuranceNo", "P1301", "hdnschemecode", "", "txtschemval", ""))
        Assert.Equal({"0.00", "O"}, {browser.Fields()(Item & "hidDisAmt"), browser.Fields()("cmbPaymentType")})
        Dim scheme = Site.SignedIn()
        ' Only scheme code 2 answers Y, together with its description. Code 1 answers a bare N.
        scheme.Request(Site.Page & "/GetforeignerScheme", "{""paramData"":{""schemeCode"":""2""}}", "application/json")
        Assert.Equal("{""d"":{""Scheme"":""Y"",""scDesc"":""FOREIGNER SCHEME""}}", scheme.Html)
        scheme.Request(Site.Page & "/GetforeignerScheme", "{""paramData"":{""schemeCode"":""1""}}", "application/json")
        Assert.Equal("{""d"":{""Scheme"":""N""}}", scheme.Html)
    End Sub

    ''' <summary>Fee 300 (scheme discount 30 where the scheme applies), tax 15: the patient pays the deductible, the co-pay of the rest and that share of the tax.</summary>
    <Fact>
    Public Sub CoPayAndDeductibleSplitTheFeeBetweenPatientAndInsurer()
        Dim browser = NewInsuredRegistration()
        ' Posts btnreg with the given overrides, checks that the collection prompt appeared, and
        ' returns txtcashPOP. The tax shares below work out to 4.00, 3.75 and 4.20.
        Dim share = Function(ByVal values As Dictionary(Of String, String))
                        browser.PostBack("btnreg", values)
                        Assert.Contains("Do you want to settle patient payable amount now?", browser.Html)
                        Return browser.Fields()("txtcashPOP")
                    End Function
        ' Net: (270 - 50) x 10% = 22, + 50, + 72/270 of the tax.
        Assert.Equal("76.00", share(Values("radio", "rdoCoPayNet")))
        ' Gross: (300 - 50) x 10% = 25, + 50, + 75/300 of the tax.
        Assert.Equal("78.75", share(Values("radio", "rdoCoPayGross")))
        ' Net with a 20% deductible instead of the amount: 54 + 21.60, + 75.60/270 of the tax.
        Assert.Equal("79.80", share(Values("radio", "rdoCoPayNet", "txtDedAmtConsult", "", "txtDeductConsultPer", "20")))
        ' A visit on the saved policy chosen in the insurance grid (the search brings her last doctor): its terms (net, 10%, 50), no scheme discount.
        Dim visit = Open("V")
        ' The patient search loads the holder and her last doctor into the form.
        visit.PostBack("btPatientSearch", Values("txtPatientID", Layla, "hfPatientID", Layla))
        ' Ticking grid row ctl02 with hfInsuranceNo P1301 applies that policy. With no scheme
        ' discount, net and gross are both 300, so (300 − 50) × 10% + 50 + 3.75 = 78.75.
        visit.PostBack("btnreg", Values("chkInsurance", "on", "cmbPaymentType", "O", "grdInsurance$ctl02$chkSelect", "on", "hfInsuranceNo", "P1301"))
        Assert.Equal("78.75", visit.Fields()("txtcashPOP"))
    End Sub

    ''' <summary>The visit saved for an insured patient on P1301: the receipt leaves her the share btnreg showed (78.75), the insurer the rest of its net on credit;
    ''' reopened from the receipt and from the visit, the page selects the policy again. The visit is cancelled before the checks.</summary>
    <Fact>
    Public Sub InsuredVisitIsSavedWithItsPolicyAndThePatientsShare()
        Dim browser = Open("V")
        browser.PostBack("btPatientSearch", Values("txtPatientID", Layla, "hfPatientID", Layla))
        browser.PostBack("btnreg", Values("chkInsurance", "on", "cmbPaymentType", "O", "grdInsurance$ctl02$chkSelect", "on", "hfInsuranceNo", "P1301"))
        browser.PostBack("btnadvsav")
        ' The save leaves the receipt and visit serials in hidden fields. Both are used to reopen
        ' the visit.
        Dim receipt = browser.Fields()("hdnrpcslno"), visit = browser.Fields()("hdnvisitslno")
        Dim byReceipt = Site.SignedIn(), byVisit = Site.SignedIn()
        byReceipt.Request(Site.Page & "?from=Patientsearch&ptno=" & Layla & "&rpcslno=" & receipt)
        ' The same visit is opened from the visit search, with both serials.
        byVisit.Request(Site.Page & "?from=OPVisitEntrySearch&ptno=" & Layla & "&rpcslno=" & receipt & "&vscslno=" & visit)
        ' The page is kept before cancelling, so the check at 346 looks at it as it was opened.
        Dim visitPage = byVisit.Html
        ' The cancellation keeps the seeded holder from collecting visits across runs.
        byVisit.PostBack("btDeletePatient", Values("hdnreason", "test"))
        ' The saved amount is read from the message, so the reopened total can be compared with
        ' it.
        Dim net = Regex.Match(Messages(browser), "^Visit saved\. Receipt No: OPR\d+, amount (\d+\.\d\d)$").Groups(1).Value
        Assert.Equal({net, "78.75", "P1301"}, {"lbltotAmount", "hidCash", "grdInsurance$ctl02$hidInsSlno"}.Select(Function(f) byReceipt.Fields()(f)))
        Dim selected = "$('#chkInsurance').prop('checked', true); $('#grdInsurance').find('tr:eq(1)')"
        Assert.Contains(selected, byReceipt.Html)
        Assert.Contains(selected, visitPage)
        Assert.Equal("Visit cancelled successfully.", Messages(byVisit))
    End Sub

    <Fact>
    Public Sub NewPolicyIsAcceptedOnlyWhenTodayFallsWithinItsDates()
        Dim browser = NewInsuredRegistration()
        ' Each triple holds a from date, a to date and the expected message. Today counts as
        ' covered at either end. Impossible dates are reported as invalid instead of uncovered.
        For Each dates In {({Day(-730), Day(-1), "Policy is not covered"}), ({Day(1), Day(730), "Policy is not covered"}), ({"32/01/2025", Day(365), "Invalid from date"}),
                           ({Day(-365), "31/02/2030", "Invalid to date"}), ({Day(-365), Day(0), ""}), ({Day(0), Day(1), ""})}
            ' Every case posts on the same page, so the last, valid case leaves the collection
            ' prompt checked at 358.
            browser.PostBack("btnreg", Values("txtInsuValidFrom", dates(0), "txtInsuValidTo", dates(1)))
            Assert.Equal(dates(2), Messages(browser))
        Next
        Assert.Contains("Do you want to settle patient payable amount now?", browser.Html)
    End Sub

    ''' <summary>A new policy entered with a registration is stored as the new patient's and carried by the visit and its receipt: when it
    ''' leaves the patient nothing to pay (no co-pay or deductible) btnreg saves the visit in the same request; when there is a share
    ''' to collect, the collection dialog's btnadvsav saves it in a later one.</summary>
    <Fact>
    Public Sub NewPolicyEnteredWithTheRegistrationIsStoredWithTheVisit()
        ' False zeroes the co-pay and deductible, so btnreg saves at once. True takes the
        ' collection path through btnadvsav.
        For Each share In {False, True}
            Dim browser = NewInsuredRegistration()
            If share Then
                browser.PostBack("btnreg")
                Assert.Contains("Do you want to settle patient payable amount now?", browser.Html)
                browser.PostBack("btnadvsav")
            Else
                browser.PostBack("btnreg", Values("radio", "rdoCoPayNet", "txtCoPayPer", "0", "txtDedAmtConsult", "0", "txtDeductConsultPer", "0", "txtEmail", "new.policy@example.com"))
            End If
            Assert.Matches("^Visit saved\. Receipt No: OPR\d+", Messages(browser))
            Dim patient = browser.Fields()("txtPatientID")
            ' Looks up the receipt's ins_slno; the ::int cast turns the hidden field's text into
            ' the receipt number.
            Assert.NotNull(New ClassDbFunctions().ExecuteScalar("select ins_slno from receiptmast where rpc_slno = @p0::int", browser.Fields()("hdnrpcslno")))
            Dim visit = Open("V")
            visit.PostBack("btbindinsurancegrid", Values("txtPatientID", patient, "hfPatientID", patient))
            ' A fresh visit page lists the new policy first in the patient's grid.
            Assert.Equal("POL-778899", visit.Fields()("grdInsurance$ctl02$hidPolicyNo"))
        Next
    End Sub

End Class
