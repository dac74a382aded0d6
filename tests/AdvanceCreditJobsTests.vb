Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>Jobs over HTTP (advance booking, patient advance, credit limits, department visit limits, cross
''' consultation), then the rules they rest on. Patients with bookings, advances or past visits, which the page does not
''' make, are written to the site's database first (tests/App.config); the credit limits are the seed rows of
''' db/seed/70_advance_credit.sql (customer 3 of organisation 2, patients OP800001 and OP800002).</summary>
Public Class AdvanceCreditJobsTests

    Private Shared ReadOnly Db As New ClassDbFunctions
    ''' <summary>
    ''' Ticks count 100 ns, so \ 1000000 gives tenths of a second, and Mod keeps the last eight
    ''' digits. Runs started more than a tenth of a second apart therefore start from different
    ''' numbers, and the start value repeats only about every 116 days (10^8 tenths).
    ''' </summary>
    Private Shared serial As Long = DateTime.UtcNow.Ticks \ 1000000 Mod 100000000
    ''' <summary>
    ''' This is the name prefix of the first rendered repeater row. ASP.NET joins naming containers
    ''' with "$", so form(Row &amp; "hidDoCode") reads that row's hidden doctor code.
    ''' </summary>
    Private Const Row As String = "RptRegistration$ctl01$"
    ''' <summary>A booking for today with Dr. Ahmed Ali's evening session, token 7, kept for the patient.</summary>
    Private Const Booking As String = "insert into appointmentbooking (apbk_slno, apbk_localhospitalcode, apbk_ptno, apbk_ptname, apbk_doctorcode, apbk_sessioncode," &
        " apbk_appfrom, apbk_token, apbk_apn_serialno, apbk_block) values ('B' || @p0, '1', @p0, 'TEST', '1', '2', date_trunc('day', localtimestamp) + interval '17 hours', 7, '1', 'Y')"
    ''' <summary>
    ''' This is a 1000 advance numbered "A" plus the patient number in hospital 1. The later tests
    ''' expect 1000 as the total advance and as the first open balance.
    ''' </summary>
    Private Const Advance As String = "insert into advancereceipt (ar_no, ard_date, pt_no, mh_code, arc_description, arn_amount) values ('A' || @p0, localtimestamp, @p0, '1', 'OP ADVANCE', 1000)"

    ''' <summary>A new patient; each further statement runs after it with the patient's number as @p0.</summary>
    Private Shared Function NewPatient(ByVal ParamArray rows() As String) As String
        ' Interlocked.Increment gives every call its own number, even across tests that share
        ' serial. For example, serial 12345678 becomes 12345679 and gives "AC1012345679". The 10^9
        ' offset keeps ten digits while serial stays below 10^9.
        Dim ptNo = "AC" & (1000000000L + Threading.Interlocked.Increment(serial))
        ' The patient row is inserted first, then the given statements in order, so each statement
        ' can refer to a patient that already exists.
        For Each statement In {"insert into patient (pt_no, mh_code, ptd_date, ptd_renw, salutationcode, firstname, ptc_ptname, ptc_sex, ptd_dob, ptc_mobile, ptc_loadd1," &
                         " pt_code, ptc_type, ptc_patient, ptc_ent) values (@p0, '1', localtimestamp, localtimestamp, '1', 'TEST', 'TEST ' || @p0, 'M', '1980-01-01'," &
                         " '0500000000', 'AL QUOZ', 'G', 'O', 'Y', '1')"}.Concat(rows)
            ' Every statement receives the patient number as its only parameter, which is why the
            ' Booking and Advance texts use @p0 both as the patient and inside their own serials.
            Db.ExecuteNonQuery(statement, ptNo)
        Next
        Return ptNo
    End Function

    ''' <summary>
    ''' Each call signs in a fresh browser, so tests share no session state. Only the Type value
    ''' differs between tests.
    ''' </summary>
    Private Shared Function Opened(ByVal type As String) As Site
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=" & type)
        Return browser
    End Function

    ''' <summary>Posts the control back with the rendered fields changed by the name, value pairs; returns the fields rendered.</summary>
    Private Shared Function Post(ByVal browser As Site, ByVal target As String, ByVal ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        ' The loop reads name, value pairs. With an odd count the last name is dropped, with no
        ' pairs the loop does not run, and a repeated name keeps its last value.
        For i = 0 To pairs.Length - 2 Step 2
            values(pairs(i)) = pairs(i + 1)
        Next
        browser.PostBack(target, values)
        ' The fields are read after the postback, so callers see the state the server rendered in
        ' answer to it.
        Return browser.Fields()
    End Function

    ''' <summary>Calls a page method as the page's script does and keeps the page; the answer with its JSON escapes undone.</summary>
    Private Shared Function Method(ByVal browser As Site, ByVal name As String, ByVal paramData As String) As String
        ' The page is saved first because Request replaces Html with the method's answer.
        ' Restoring it afterwards lets later PostBack and Fields calls work on the page again.
        Dim page = browser.Html
        ' paramData is inserted as raw JSON text, so callers pass an object literal such as
        ' {"ptno":"OP800001"}.
        browser.Request(Site.Page & "/" & name, "{""paramData"":" & paramData & "}", "application/json; charset=utf-8")
        ' Unescape turns escaped quotes inside the answer into plain ones, so asserts can match
        ' text such as "msg":"N" directly.
        Dim answer = Regex.Unescape(browser.Html)
        browser.Html = page
        Return answer
    End Function

    Private Shared Function Messages(ByVal browser As Site) As List(Of String)
        ' This captures the text argument of each ShowError('Kind','text') call in the page, up to
        ' the next single quote. An empty list means the page raised no message.
        Return Regex.Matches(browser.Html, "ShowError\('\w+',\s*'([^']*)'\)").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    Private Shared Function AddDepartment(ByVal browser As Site, ByVal name As String, ByVal code As String, ByVal limit As String) As Dictionary(Of String, String)
        ' The footer row's prefix, such as "rptDeptCount$ctl03$", is found from the name of its
        ' department box, because it moves as rows are added or removed.
        Dim footer = Regex.Match(browser.Html, "name=""(rptDeptCount\$ctl\d+\$)txtFooterDept""").Groups(1).Value
        ' This posts the footer's add button with the department name, its hidden code and the
        ' visit limit, all filled in at once.
        Return Post(browser, footer & "imgAdd", footer & "txtFooterDept", name, footer & "hdnFootDeptCode", code, footer & "txtFooterVisitLimit", limit)
    End Function

    <Fact>
    Public Sub BookedVisitIsSavedWithItsAdvanceBookingFeeAndTheBookingIsNotTakenTwice()
        ' The patient has today's booking with doctor 1, session 2 and token 7 (see Booking).
        Dim ptNo = NewPatient(Booking)
        Dim browser = Opened("V")
        Post(browser, "btPatientSearch", "txtPatientID", ptNo)
        ' Finding the booking makes the page's script offer the advance-booking dialog.
        Assert.Contains("ShowDialogForAdvancePatient();", browser.Html)
        Post(browser, "btnadvncbook")
        Assert.Contains("AppointmentsDialogShow();", browser.Html)
        ' The dialog lists the booking by its serial, "B" plus the patient number.
        Assert.Contains("data-bkslno=""B" & ptNo & """", browser.Html)
        Dim form = Post(browser, "btnAdvanceBooking")
        ' Taking the booking fills the first registration row with the booking's doctor, session
        ' and token, an advance booking fee of 20.00, and the booking serial.
        Assert.Equal({ptNo, "1", "2", "7", "20.00", "B" & ptNo}, {form("txtPatientID"), form(Row & "hidDoCode"), form(Row & "hidSessionCode"), form(Row & "hidToken"), form(Row & "hidAdvFee"), form("hdnbkslno")})
        form = Post(browser, "btnadvsav")
        Assert.Matches("ShowError\('Information','Visit saved\. Receipt No: OPR\d+", browser.Html)
        ' Each receipt line is read as "code netamount bookingserial" by joining through the visit
        ' that carries the receipt serial. The hidden text is cast to int for the comparison.
        Dim lines = Db.GetDataTable("select d.rpc_code || ' ' || d.rpn_netamt || ' ' || v.bk_slno from receiptdetail d join opvisit v on v.rpc_slno = d.rpc_slno where d.rpc_slno = @p0::int", form("hdnrpcslno"))
        ' One line must be the AD fee of 20.00 tied to this booking.
        Assert.Contains("AD 20.00 B" & ptNo, lines.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
        form = Post(browser, "btnAdvanceBooking")
        ' Reopening the bookings shows this one marked "Y", and no registration row is filled
        ' (next assert), so the booking cannot be taken again.
        Assert.Equal({"B" & ptNo, "Y"}, {form("grdproced$ctl01$hdbkslno"), form("grdproced$ctl01$hdptcmark")})
        Assert.False(form.ContainsKey(Row & "hidDoCode"))
    End Sub

    <Fact>
    Public Sub AdvanceIsTakenForPartOfTheFeesTheRestByCardWithSwipeMachineAndBankAndTheBalanceFollows()
        ' The patient has a booking and a 1000 advance.
        Dim ptNo = NewPatient(Booking, Advance)
        Dim browser = Opened("V")
        Post(browser, "btPatientSearch", "txtPatientID", ptNo)
        Post(browser, "btnadvncbook")
        Dim listed = Regex.Matches(browser.Html, "name=""grdproced\$ctl\d+\$hdbkslno""[^>]*value=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
        ' hidAppIndex is the 1-based position of this booking among the listed ones. A missing
        ' booking gives IndexOf -1, so "0" would be posted.
        Dim form = Post(browser, "btBindRegAdv", "hidAppIndex", (listed.IndexOf("B" & ptNo) + 1).ToString())
        Assert.Equal(ptNo, form("txtPatientID"))
        ' Val reads the leading number of the total label, so any trailing text is ignored.
        Dim total = Val(form("lbltotAmount"))
        form = Post(browser, "btnAdvanceSplit")
        ' The split first offers the whole bill against the first advance, while the 1000 advance
        ' is the total available.
        Assert.Equal({"1000", total.ToString("0.00", CultureInfo.InvariantCulture)}, {form("hidTotalAdvance"), form("grdAdvance$ctl01$txtadvanceas")})
        form = Post(browser, "btAmount", "grdAdvance$ctl01$txtadvanceas", "100.00", "hidadvance", "100.00")
        ' Lowering the advance to 100 leaves total - 100 for cash. For example, a bill of 150
        ' leaves 50.
        Assert.Equal(total - 100, Val(form("txtcashPOP")))
        Post(browser, "btValidate")
        Assert.Contains("ShowCashCollection();", browser.Html)
        ' The page method answers swipe machine 2 with bank code 2.
        Assert.Contains("""Bkc_Code"":""2""", Method(browser, "GetSwipeMachine", "{""SwCode"":""2""}"))
        Dim card = (total - 100).ToString("0.00", CultureInfo.InvariantCulture)
        ' The whole remainder is moved from cash to card, using the same two-decimal invariant
        ' text the collection detail reports.
        form = Post(browser, "btnadvsav", "txtcashPOP", "0", "txtcreditPOP", card, "ddlSwipe", "2", "ddlBank", "2", "ddlBankpymt", "1", "cardnoPOP", "4111")
        Assert.Contains("Visit saved", Messages(browser).Single())
        ' The collection is read back by the receipt and visit serials that the save left in
        ' hidden fields.
        Dim paid = Method(browser, "GetCollectionDetail", "{""Rpc_Slno"":""" & form("hdnrpcslno") & """,""Pt_No"":""" & ptNo & """,""Vsc_Slno"":""" & form("hdnvisitslno") & """}")
        Assert.Contains("""Cash"":""0.00"",""Cheque"":""0.00"",""Card"":""" & card & """,""Bp_Code"":""1""", paid)
        Assert.Contains("""Bkc_Code"":""2"",""Rpc_CardNo"":""4111""", paid)
        Assert.Contains("""Sw_code"":""2""", paid)
        form = Post(browser, "btPtAdvance")
        ' Settling 100 of the 1000 advance leaves 900, both after the patient-advance view and
        ' after the advance dialog.
        Assert.Equal("900", form("hidTotalAdvance"))
        Assert.Equal("900", Post(browser, "btnAdvance")("hidTotalAdvance"))
        ' The advance table row shows received 1000.00, settled 100.00 and balance 900.00.
        Assert.Matches("1000\.00\s*</td>\s*<td class='TAR SetClass'>\s*100\.00\s*</td>\s*<td class='TAR BalClass'>\s*900\.00", browser.Html)
    End Sub

    <Fact>
    Public Sub LimitsOfTheOrganisationCustomerAndOfThePatientAreShownAndAVisitPastThemIsRefused()
        Dim browser = Opened("V")
        Dim form = Post(browser, "btPatientSearch", "txtPatientID", "OP800001")
        ' The seed patient comes with customer 3 and payment type R already set.
        Assert.Equal({"3", "DESERT LOGISTICS LLC", "R"}, {form("hidCustCode"), form("txtCustomer"), form("cmbPaymentType")})
        Post(browser, "btncreditlmit")
        ' The customer has 2000 with 1000 remaining. The patient has 1000 with 600 remaining,
        ' because 400 is already taken (see the GetPatientCreditDetails assert below).
        Assert.Contains("Customer Credit Limit Rs: 2000.00 Remaining 1000.00<br /> Patient Credit Limit Rs: 1000.00 Remaining 600.00", browser.Html)
        Assert.Empty(Messages(browser))
        Dim check = Function(amount As String) Method(browser, "PatientCreditLimitChecking", "{""ptno"":""OP800001"",""cucode"":""3"",""visitdate"":""" &
                                                      form("txtRegDate") & """,""cramount"":""" & amount & """,""Prvcramount"":""0""}")
        ' 400 taken plus 600 is exactly the limit of 1000, so the check answers N. Only going
        ' above the limit is refused.
        Assert.Contains("""msg"":""N""", check("600"))
        ' 600.01 brings the due to 1000.01, which is over 1000, so the answer is Y,B with the
        ' limit and the would-be due.
        Assert.Contains("""msg"":""Y,B,Credit limit of OP800001 is 1000.00 and the credit due would be 1000.01""", check("600.01"))
        ' 1000 more against the customer's 1000 remaining also reaches the limit exactly, and the
        ' answer is N.
        Assert.Contains("""msg"":""N""", Method(browser, "CustomerCreditLimitChecking", "{""cucode"":""3"",""visitdate"":""" & form("txtRegDate") & """,""cramount"":""1000""}"))
        Assert.Contains("""App"":""Y"",""Limit"":""1000"",""Taken"":""400.00""", Method(browser, "GetPatientCreditDetails", "{""ptNo"":""OP800001"",""cuCode"":""3"",""hoCode"":""1""}"))
        Post(browser, "btPatientSearch", "txtPatientID", "OP800002")
        Post(browser, "btnorgcredit")
        ' OP800002's patient limit of 500 has nothing remaining.
        Assert.Contains("Customer Credit Limit Rs: 2000.00 Remaining 1000.00<br /> Patient Credit Limit Rs: 500.00 Remaining 0.00", browser.Html)
        Post(browser, "btncreditlmit")
        ' With nothing remaining, the credit-limit button refuses the visit with one message.
        Assert.Equal({"Cannot continue,patient credit limit exceeds."}, Messages(browser))
    End Sub

    <Fact>
    Public Sub DepartmentRowsWithMaximumVisitsAreCheckedAddedRemovedAndRequiredBySave()
        Dim browser = Opened("R")
        ' Loading the policy details turns on the department visit-limit check
        ' (hdnValidatemaxlimit "Y").
        Assert.Equal("Y", Post(browser, "btnPolicyDetails", "hidInsurance", "1", "hidTPACode", "1", "hidPolicy", "1")("hdnValidatemaxlimit"))
        Assert.Equal("C", Post(browser, "ddlOpPayMode", "ddlOpPayMode", "C")("cmbPaymentType"))
        ' Saving with the check on and no department rows is stopped first.
        Post(browser, "btnreg")
        Assert.Equal({"Please add department wise maximum visit count"}, Messages(browser))
        AddDepartment(browser, "", "", "3")
        Assert.Equal({"Department name cannot be blank"}, Messages(browser))
        ' A limit of 0 is refused, so a limit must be at least 1.
        AddDepartment(browser, "GENERAL MEDICINE", "1", "0")
        Assert.Equal({"Maximum Limit visit must be greater than zero"}, Messages(browser))
        AddDepartment(browser, "GENERAL MEDICINE", "1", "3")
        AddDepartment(browser, "PAEDIATRICS", "2", "2")
        ' A department already in the list is refused even with a different limit.
        Dim form = AddDepartment(browser, "GENERAL MEDICINE", "1", "4")
        Assert.Equal({"Department already added"}, Messages(browser))
        ' The refused add leaves the rows untouched: department 1 keeps limit 3, not 4, and
        ' department 2 keeps 2.
        Assert.Equal({"1", "3", "2", "2"}, {form("rptDeptCount$ctl01$hdndpCode"), form("rptDeptCount$ctl01$txtmaxlimit"), form("rptDeptCount$ctl02$hdndpCode"), form("rptDeptCount$ctl02$txtmaxlimit")})
        form = Post(browser, "rptDeptCount$ctl01$imgDelete")
        ' Deleting the first row moves PAEDIATRICS up to ctl01 and renumbers its serial to 1.
        Assert.Equal({"PAEDIATRICS", "2", "1"}, {form("rptDeptCount$ctl01$hdndptdesc"), form("rptDeptCount$ctl01$hdndpCode"), form("rptDeptCount$ctl01$hidItemSlno")})
        Assert.False(form.ContainsKey("rptDeptCount$ctl02$hdndpCode"))
        Post(browser, "btnreg")
        ' With a department row present, save passes the department check and stops at the
        ' first-name check instead.
        Assert.Equal({"Please enter the first name."}, Messages(browser))
    End Sub

    <Fact>
    Public Sub CrossConsultationIsCancelled()
        ' The patient has a visit with doctor 1 yesterday, so there is a recent visit to consult
        ' across from.
        Dim ptNo = NewPatient("insert into opvisit (vsc_slno, vsc_slnouniq, mh_code, pt_no, do_code, cs_code, dp_code, vsd_date, vsn_token) values (@p0, @p0, '1', @p0, '1', '1', '1', localtimestamp - interval '1 day', 1)")
        Dim browser = Opened("V")
        Post(browser, "btPatientSearch", "txtPatientID", ptNo)
        Post(browser, "crosscnlBTN", "chkcrosscnsltn", "on")
        ' Ticking cross consultation fills the referring-doctor list from that visit and enables
        ' it (next assert).
        Assert.Matches("<select name=""cmbrefdoctor""[^>]*>\s*<option( selected=""selected"")? value=""1"">DR. AHMED ALI</option>", browser.Html)
        Assert.Contains("$('#cmbrefdoctor').removeAttr('disabled');", browser.Html)
        Dim form = browser.Fields()
        ' Unticking is sent the way a browser does it: the checkbox field is left out of the form
        ' and the event target is set by hand, then the form is posted URL-encoded.
        form.Remove("chkcrosscnsltn")
        form("__EVENTTARGET") = "crosscnlBTN"
        browser.Request(Site.Page, String.Join("&", form.Select(Function(f) Web.HttpUtility.UrlEncode(f.Key) & "=" & Web.HttpUtility.UrlEncode(f.Value))))
        Assert.False(browser.Fields().ContainsKey("chkcrosscnsltn"))
        ' After unticking, the list is disabled again and the search button is shown.
        Assert.Contains("$('#cmbrefdoctor').attr('disabled','disabled');", browser.Html)
        Assert.Contains("$('#srchregbtn').css('visibility','visible');", browser.Html)
        Assert.Empty(Messages(browser))
        ' A patient with no visit in the cross-consultation days gets an empty list, and the page loads on to its end.
        browser = Opened("V")
        Post(browser, "btPatientSearch", "txtPatientID", NewPatient())
        Post(browser, "crosscnlBTN", "chkcrosscnsltn", "on")
        ' The new patient has no visit, so the list is empty, yet the script after it still runs.
        Assert.Matches("<select name=""cmbrefdoctor""[^>]*>\s*</select>", browser.Html)
        Assert.Contains("$('#srchregbtn').css('visibility','visible');", browser.Html)
    End Sub

    <Fact>
    Public Sub AdvanceBalance_SavedVisitSettlesTheAdvancesTakenAndACancelGivesThemBack()
        ' The patient has two open advances, 1000 and 200.
        Dim ptNo = NewPatient(Advance, "insert into advancereceipt (ar_no, ard_date, pt_no, mh_code, arc_description, arn_amount) values ('B' || @p0, localtimestamp, @p0, '1', 'OP ADVANCE', 200)")
        Dim bill As New OPBillBLL
        ' With no receipt serial, GetAdvance lists the patient's open advances with their
        ' balances.
        Dim open = Function() bill.GetAdvance(ptNo, "1", "OPR", "", Date.MinValue, "", False, Date.MinValue).Rows.Cast(Of DataRow)()
        Dim ids = open().Select(Function(r) r("ar_slno").ToString()).ToList()
        Assert.Equal({1000D, 200D}, open().Select(Function(r) CDec(r("balance"))))
        Dim doctors As New DataTable
        For Each column In {"DoCode", "SessionCode", "Dpcode", "Token", "ConsultFee", "DisAmount", "AdvFee", "SpecialFee", "TaxAmt", "AdvTaxAmt", "SplTaxAmt"}
            doctors.Columns.Add(column)
        Next
        ' There is one consultation of 1500 with no discount, advance fee, special fee or tax.
        doctors.Rows.Add("1", "1", "1", "", "1500", "0", "0", "0", "0", "0", "0")
        Dim advances As New DataTable
        advances.Columns.Add("ArSlno")
        advances.Columns.Add("Amount")
        ' This takes all of the first advance and 100 of the second, 1100 in all.
        advances.Rows.Add(ids(0), "1000")
        advances.Rows.Add(ids(1), "100")
        ' Of the 400 the advances do not cover, 300 is paid by card. The cash of 100 asserted
        ' below is the rest: 1500 - 1100 - 300 = 100.
        Dim receipt As New ReceiptDTO With {.Rpc_Cacr = "C", .Rpc_Ent = "V", .UserCode = "1", .Bl_Code = "1", .Rpn_Card = 300}
        Dim visit As New VisitDto With {.PatientNo = ptNo, .mh_Code = "1", .cn_Code = "1", .VisitDate = DateTime.Now, .vsc_Type = "N", .App_BkSlno = ""}
        ' SaveVisit returns an empty string when the save succeeds, and it sets receipt.Rpc_SlNo
        ' and visit.VisitSlNo, which are used below.
        Assert.Equal("", New VisitBLL().SaveVisit(visit, receipt, doctors, 0D, 0D, advances))
        ' The used-up first advance drops out of the open list, and the second keeps 200 - 100 =
        ' 100.
        Assert.Equal({ids(1) & " 100.00"}, open().Select(Function(r) r("ar_slno").ToString() & " " & CDec(r("balance")).ToString("0.00", CultureInfo.InvariantCulture)))
        ' Given the receipt serial, GetAdvance lists what that receipt settled from each advance.
        Dim settled = bill.GetAdvance(ptNo, "1", "OPR", receipt.Rpc_SlNo, Date.MinValue, "", False, Date.MinValue).Rows.Cast(Of DataRow)()
        Assert.Equal({1000D, 100D}, settled.Select(Function(r) CDec(r("settled"))))
        Dim paid = Db.GetDataTable("select rpn_netamt, rpn_cash, rpn_card, rpn_collected from receiptmast where rpc_slno = @p0::int", receipt.Rpc_SlNo).Rows(0)
        ' The receipt is net 1500, cash 100 and card 300. Collected is 400, which is cash plus
        ' card, with the 1100 from advances not included.
        Assert.Equal({1500D, 100D, 300D, 400D}, paid.ItemArray.Select(Function(v) CDec(v)))
        ' Cancelling the visit gives back what its receipt took.
        Dim cancelled As New ReceiptDTO With {.Rpc_SlNo = receipt.Rpc_SlNo, .Vsc_SlNo = visit.VisitSlNo, .Pt_No = ptNo, .Rpc_Ent = "V", .Rpd_Date = DateTime.Now}
        Assert.True(New RegistrationBLL().DeletePatientDetails(New List(Of ReceiptDTO), cancelled, New ApplogDto))
        ' After the cancellation, both advances are open again at their full amounts.
        Assert.Equal({1000D, 200D}, open().Select(Function(r) CDec(r("balance"))))
    End Sub

    <Fact>
    Public Sub CreditLimit_CustomerAndPatientLimitsCountUnsettledCreditOfTheirPeriod()
        Dim bill As New OPBillBLL
        Dim registration As New RegistrationBLL
        Dim today = DateTime.Today
        Dim customer = registration.GetCreditLimit("3", "1").Rows(0)
        ' Customer 3 in hospital 1 has a limit of 2000, with 1000 already given.
        Assert.Equal({"2000", "1000.00"}, {customer("cun_limit").ToString(), customer("cun_amtgiven").ToString()})
        ' 1000 more reaches 2000 exactly, which is allowed, while 1000.5 goes over and is refused.
        Assert.Equal("N", bill.CustomerCreditLimitChecking("3", today, 1000))
        Assert.StartsWith("Y,B,Credit limit of DESERT LOGISTICS LLC is 2000.00", bill.CustomerCreditLimitChecking("3", today, 1000.5))
        Dim patient = registration.OPCreditLimitDetails("OP800001", "3", "1").Rows(0)
        Assert.Equal({"1000", "400.00"}, {patient("credit_limit").ToString(), patient("credit_given").ToString()})
        Assert.Equal("N", bill.PatientCreditLimitChecking("OP800001", "3", today, 600, 0))
        ' 400 + 700 = 1100 is over the 1000 limit, and the message quotes both figures.
        Assert.Equal("Y,B,Credit limit of OP800001 is 1000.00 and the credit due would be 1100.00", bill.PatientCreditLimitChecking("OP800001", "3", today, 700, 0))
        ' A previous credit of 100 is subtracted: 400 + 700 - 100 = 1000, which is within the
        ' limit.
        Assert.Equal("N", bill.PatientCreditLimitChecking("OP800001", "3", today, 700, 100))
        ' OP800002 has no credit left, so even 0 more is refused.
        Assert.StartsWith("Y,B,", bill.PatientCreditLimitChecking("OP800002", "3", today, 0, 0))
        ' Two years ahead, outside the limit's period, the same patient is allowed.
        Assert.Equal("N", bill.PatientCreditLimitChecking("OP800002", "3", today.AddYears(2), 0, 0))
        ' Under customer 1 there is no limit for the patient.
        Assert.Equal("N", bill.PatientCreditLimitChecking("OP800002", "1", today, 0, 0))
    End Sub

    <Fact>
    Public Sub DepartmentVisitCount_VisitsLeftPerDepartmentOfThePolicyCountItsLiveVisitsOnly()
        Dim ptNo = NewPatient()
        Dim inCode = "T" & (Threading.Interlocked.Increment(serial) Mod 100000000)
        Db.ExecuteNonQuery("insert into insurance (in_code, inc_name) values (@p0, 'TEST INSURANCE')", inCode)
        ' The policy allows 2 visits to department 1 and 1 visit to department 2.
        Db.ExecuteNonQuery("insert into insurancedepartment (in_code, dp_code, idn_maxvisit) values (@p0, '1', 2), (@p0, '2', 1)", inCode)
        Dim insSlno = Db.ExecuteScalar("insert into patinsurance (pt_no, in_code) values (@p0, @p1) returning ins_slno", ptNo, inCode).ToString()
        ' The visit serial is the patient number followed by n, so each call makes a distinct row.
        ' An empty ins is stored as NULL, which gives a visit with no insurance.
        Dim visit = Sub(n As String, dpCode As String, ins As String, cancel As String) Db.ExecuteNonQuery("insert into opvisit (vsc_slno, vsc_slnouniq, mh_code, pt_no, do_code, dp_code, vsd_date," &
            " ins_slno, vsc_cancel) values (@p0 || @p1, @p0 || @p1, '1', @p0, '1', @p2, localtimestamp, nullif(@p3, ''), @p4)", ptNo, n, dpCode, ins, cancel)
        Dim left = Function(dpCode As String) String.Join(" ", New RegistrationBLL().CheckDeptwiseInsMaxLimitVisit(ptNo, insSlno, dpCode).Rows.Cast(Of DataRow)().
                                                          OrderBy(Function(r) r("dp_code")).Select(Function(r) r("dp_code") & "=" & r("cnt")))
        ' With no visits, each department shows its full allowance. An empty code lists all
        ' departments.
        Assert.Equal("1=2 2=1", left(""))
        visit("1", "1", insSlno, "N")
        visit("2", "1", insSlno, "Y")
        visit("3", "2", "", "N")
        ' Only visit 1 counts. Visit 2 is cancelled, and visit 3 has no insurance, so department 2
        ' is still at 1.
        Assert.Equal("1=1 2=1", left(""))
        visit("4", "1", insSlno, "N")
        visit("5", "1", insSlno, "N")
        ' Three live visits against a limit of 2 still show 0, not -1.
        Assert.Equal("1=0 2=1", left(""))
        ' A department code limits the result to that department.
        Assert.Equal("2=1", left("2"))
    End Sub

    <Fact>
    Public Sub BookingSlot_TokenOfAWaitingBookingIsKeptForItsPatientUntilCancelled()
        Dim ptNo = NewPatient()
        ' The token is taken from the run's serial so that it does not clash with bookings from
        ' other runs on the same day, doctor and session.
        Dim token = 1000 + CInt(serial Mod 100000)
        Dim day = DateTime.Today.AddDays(30)
        Db.ExecuteNonQuery("insert into appointmentbooking (apbk_slno, apbk_localhospitalcode, apbk_ptno, apbk_ptname, apbk_doctorcode, apbk_sessioncode, apbk_appfrom," &
            " apbk_token, apbk_block) values ('S' || @p0, '1', @p0, 'TEST', '1', '1', @p1, @p2, 'Y')", ptNo, day.AddHours(9), token)
        Dim registration As New RegistrationBLL
        ' This joins the first cells of the block check and the duplicate check, for example "YY"
        ' when both report the token taken.
        Dim slot = Function(who As String, t As Integer) New VisitBLL().CheckTokenBlock(day, "1", "1", t, who, "1").Rows(0)(0) & registration.CheckTokenDuplicate(day, "1", "1", t, who, "1").Rows(0)(0)
        ' The held token is blocked and duplicate for anyone else. It is free for its own patient,
        ' and the next token is free.
        Assert.Equal({"YY", "NN", "NN"}, {slot("", token), slot(ptNo, token), slot("", token + 1)})
        Assert.Equal({"Y", "Y"}, {registration.CheckAdvanceBook(day, ptNo, "1"), registration.CheckAdvanceBookBlock(day, ptNo, "V", "1", "1")})
        Db.ExecuteNonQuery("update appointmentbooking set apbk_cancel = 'Y' where apbk_slno = 'S' || @p0", ptNo)
        ' Once the booking is cancelled, the token is free and the patient has no advance booking
        ' that day.
        Assert.Equal({"NN", "N"}, {slot("", token), registration.CheckAdvanceBook(day, ptNo, "1")})
    End Sub

End Class
