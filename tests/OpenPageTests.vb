Imports System.Text.RegularExpressions
Imports Cylaza.Mediware.CAS.Domain

''' <summary>Opening the page for a new registration and from a booking, and the rules they rest on.</summary>
Public Class OpenPageTests

    <Fact>
    Public Sub NewRegistrationShowsANewPatientNumberAndFilledLists()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        Dim form = browser.Fields()
        ' The pattern is anchored at both ends, so the number must be OP followed by exactly six
        ' digits, for example OP000042. Another prefix or a seventh digit fails.
        Assert.Matches("^OP\d{6}$", form("txtPatientID"))
        Assert.Equal("R", form("hfmenu"))
        Assert.Equal("G", form("cmbPatientType"))
        For Each list In {"cmbPatientType", "cmbtitle", "cmbPaymentType", "cmbChartFor", "cmbvisastat", "ddlBank", "cmbauthreg"}
            ' Cuts out the whole select element named by list, up to its first closing tag, and
            ' counts its option tags. Singleline lets .*? cross line breaks. More than one option
            ' means the list holds more than a single entry. The list name is the failure message,
            ' so a failing assertion names the empty list.
            Assert.True(Regex.Matches(Regex.Match(browser.Html, "<select\b[^>]*name=""" & list & """.*?</select>", RegexOptions.Singleline).Value, "<option").Count > 1, list)
        Next
        ' Every parameter description is set, and Page_Load ran on to its end.
        Assert.Contains("ShowMissingMapping('')", browser.Html)
        Assert.Contains("enctype=""multipart/form-data""", browser.Html)
    End Sub

    <Fact>
    Public Sub BookingsOpenWithTheirPatientAndDoctor()
        Dim browser = Site.SignedIn()
        ' Each array holds the query string, the field to check, that field's expected value and
        ' the expected doctor. The three cover opening from Appointment, Appm and package, each
        ' with its own key parameters (Bkslno, or punslno with memslno).
        For Each opening In {
            ({"?From=Appointment&Bkslno=1&MhCode=1&DoCode=1&Token=2&Type=V", "txtPatientID", "OP000001", "DR. AHMED ALI"}),
            ({"?From=Appm&Bkslno=2&MhCode=1&DoCode=1&Type=R", "txtMidname", "NOOR", "DR. AHMED ALI"}),
            ({"?From=package&punslno=1&memslno=1&DoCode=1&docname=DR.%20AHMED%20ALI&OuCode=1&pkcode=1&pdate=01/01/2025", "txtFirstName", "AISHA KHAN", "DR. AHMED ALI"})}
            browser.Request(Site.Page & opening(0))
            Dim form = browser.Fields()
            Assert.Equal(opening(2), form(opening(1)))
            ' ctl01 is the registration repeater row that each opening fills with the booked
            ' doctor, his department and session.
            Assert.Equal(opening(3), form("RptRegistration$ctl01$txtDoctor"))
            Assert.Equal("GENERAL MEDICINE", form("RptRegistration$ctl01$txtdepartment"))
            ' All three openings resolve to session code 1, which the row shows as MORNING.
            Assert.Equal("1", form("hfSessionCode"))
            Assert.Equal("MORNING", form("RptRegistration$ctl01$txtSession"))
        Next
        ' Booking 2's consultation was paid online: its doctor's row charges the other fees only.
        browser.Request(Site.Page & "?From=Appm&Bkslno=2&MhCode=1&DoCode=1&Type=R")
        ' Posting btDoctor again recomputes booking 2's doctor row on the reopened page.
        browser.PostBack("btDoctor")
        Dim row = browser.Fields()
        Assert.Equal("0.00", row("RptRegistration$ctl01$txtConsultFee"))
        ' Val turns an empty field into 0, so an empty advance or special fee counts as none. For
        ' example, advance 0 and special 100 require an amount of 100.
        Assert.Equal(Val(row("RptRegistration$ctl01$txtAdvFee")) + Val(row("RptRegistration$ctl01$txtSpecialFee")), Val(row("RptRegistration$ctl01$txtAmount")))
    End Sub

    <Fact>
    Public Sub PatientNumberIsShownInTheDepartmentShortCodeWithoutUsingItUp()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        ' Builds a fresh code of T plus three hex characters. The test relies on this short code
        ' having no numbers issued yet, so it can expect its first number, 000001.
        Dim code = "T" & Guid.NewGuid().ToString("N").Substring(0, 3).ToUpperInvariant()
        ' The department short code and doctor 2 are posted both at page level and in the footer
        ' row, as the doctor search would set them.
        Dim pick = New Dictionary(Of String, String) From {{"hfDPshortcode", code}, {"hfDoCode", "2"}, {"RptRegistration$ctl01$hidFootDoCode", "2"}}
        browser.PostBack("btDoctor", pick)
        Assert.Equal(code & "000001", browser.Fields()("txtPatientID"))
        browser.PostBack("btDoctor", pick)
        ' The second identical postback must still show 000001. Showing the number does not
        ' advance the sequence.
        Assert.Equal(code & "000001", browser.Fields()("txtPatientID"))
    End Sub

    <Fact>
    Public Sub RetrieveGivesTheBookingsOfTheCriteriaInTheHospital()
        Dim criteria As New Criteria
        criteria.Add("ApBk_SLNO", "=", "1", "Or")
        ' Rows with serial 1 Or serial 2; the last criterion has an empty connector because
        ' nothing follows it.
        criteria.Add("ApBk_SLNO", "=", "2", "")
        ' Sorting by patient name fixes the order before the lists are compared.
        Dim bookings = New RegistrationBLL().Retrieve(criteria, "1").OrderBy(Function(b) b.ApBk_PtName).ToList()
        Assert.Equal({"FATIMA NOOR", "JOHN SMITH"}, bookings.Select(Function(b) b.ApBk_PtName))
        ' The booking with no patient number comes back as an empty string, not Nothing.
        Assert.Equal({"", "OP000001"}, bookings.Select(Function(b) b.ApBk_PtNo))
        Assert.Equal("DR. AHMED ALI|GENERAL MEDICINE|MORNING", bookings(1).docname & "|" & bookings(1).department & "|" & bookings(1).sessionDesc)
        ' The same criteria with hospital "2" find nothing. The second argument limits the
        ' bookings to one hospital.
        Assert.Empty(New RegistrationBLL().Retrieve(criteria, "2"))
        criteria.Clear()
        criteria.Add("ApBk_SLNO", "=", "none", "")
        ' A non-numeric serial gives an empty list, not an exception.
        Assert.Empty(New RegistrationBLL().Retrieve(criteria, "1"))
    End Sub

End Class
