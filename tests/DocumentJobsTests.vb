Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>Jobs over HTTP: attached documents, the Emirates ID card reader's file, kiosk registrations (seed row
''' K0001, ARJUN MENON), and the rules they rest on.</summary>
Public Class DocumentJobsTests

    ''' <summary>
    ''' Prefix of the first row of the document repeater. With no rows it names the footer. Once a
    ''' row exists it names that row, and the footer moves to ctl02, as the edit steps below show.
    ''' </summary>
    Private Const Footer As String = "rptdocuments$ctl01$"

    ''' <summary>A path of this repository (the tests run from tests/bin/&lt;configuration&gt;/&lt;framework&gt;/).</summary>
    Friend Shared Function Repo(ByVal path As String) As String
        ' BaseDirectory is tests/bin/<configuration>/<framework>/, so four levels up is the
        ' repository root, and GetFullPath collapses the ".." parts. For example,
        ' Repo("stubs/EID_sample.xml") gives <root>/stubs/EID_sample.xml.
        Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../..", path))
    End Function

    ''' <summary>Calls a page method as the page's script does and keeps the page; the answer with its JSON escapes undone.</summary>
    Private Shared Function Method(ByVal browser As Site, ByVal name As String, ByVal body As String) As String
        ' Request replaces browser.Html with the method's answer. Saving the page here and putting
        ' it back at the end keeps later Fields and PostBack calls working on the form, not on
        ' JSON.
        Dim page = browser.Html
        browser.Request(Site.Page & "/" & name, body, "application/json; charset=utf-8")
        Dim answer = Regex.Unescape(browser.Html)
        browser.Html = page
        Return answer
    End Function

    ''' <summary>Adds a document row (of the ID type) from the footer with a file in its upload control, posted as a browser posts the form.</summary>
    Private Shared Sub AddWithFile(ByVal browser As Site, ByVal fileName As String, Optional ByVal idType As String = "1")
        Dim form = browser.Fields()
        ' Item rows name their card field txtCardIdItem, so the only txtCardID input is the
        ' footer's. Reading its prefix lets a second call find the footer at ctl02 after the first
        ' call added a row.
        Dim footer = Regex.Match(browser.Html, "name=""(rptdocuments\$ctl\d+\$)txtCardID""").Groups(1).Value
        ' With no event target, the server reads the imgAdd.x/imgAdd.y pair as a click on the
        ' footer's add image button.
        form("__EVENTTARGET") = ""
        form(footer & "txtCardID") = "P1234567"
        form(footer & "dropID") = idType
        form(footer & "imgAdd.x") = "1"
        form(footer & "imgAdd.y") = "1"
        ' One multipart part per current form field, with boundary "b", so view state and hidden
        ' fields go back as the browser would send them.
        Dim body = String.Concat(form.Select(Function(f) "--b" & vbCrLf & "Content-Disposition: form-data; name=""" & f.Key & """" & vbCrLf & vbCrLf & f.Value & vbCrLf))
        ' The file part always carries the same four-byte content, "scan". Only the file name
        ' varies, and it decides whether the upload is accepted and what name is stored.
        body &= "--b" & vbCrLf & "Content-Disposition: form-data; name=""" & footer & "fileup""; filename=""" & fileName & """" & vbCrLf & vbCrLf & "scan" & vbCrLf & "--b--" & vbCrLf
        browser.Request(Site.Page, body, "multipart/form-data; boundary=b")
    End Sub

    <Fact>
    Public Sub DocumentIsStoredOnTheFtpServerListedOpenedAndRemoved()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        Dim form = browser.Fields()
        ' AttachDocument takes the file as base64 in "data", along with the patient number and
        ' server path copied from the page's hidden fields.
        Dim answer = Method(browser, "AttachDocument", "{""paramData"":{""filename"":""id card.pdf"",""ptno"":""" & form("txtPatientID") & """,""mappath"":""" &
                            form("hdnServerpath") & """},""data"":""" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("%PDF-1.4 card")) & """}")
        ' The expected stored name drops the space from the base name and adds a 14-digit stamp,
        ' so "id card.pdf" must come back as idcard_ followed by 14 digits and .pdf.
        Dim stored = Regex.Match(answer, """Flag"":""Success"",""FileName"":""(idcard_\d{14}\.pdf)""").Groups(1).Value
        Assert.NotEqual("", stored)
        ' btAttachDoc with hdnAttchFrom=AddRow adds the footer's row using the file already stored
        ' by AttachDocument, with no upload in the post.
        browser.PostBack("btAttachDoc", New Dictionary(Of String, String) From {{"hdnAttchFrom", "AddRow"}, {"hdnFileNameIDCard", stored}, {Footer & "txtCardID", "P1234567"}, {Footer & "dropID", "1"}})
        Assert.Equal(stored, browser.Fields()(Footer & "hidrptfileName"))
        Dim opened As New Site
        ' The row's link is HTML-encoded in the page, so it is decoded first. A Site made with
        ' New, not SignedIn, then fetches it, and its body must be the bytes sent at 45.
        opened.Request(HttpUtility.HtmlDecode(Regex.Match(browser.Html, "id=""rptdocuments_ctl01_A1_0""[^>]*href=""([^""]*)""").Groups(1).Value))
        Assert.Equal("%PDF-1.4 card", opened.Html)
        ' ImageButton1 on row ctl01 puts that row into the footer for editing. Its card number and
        ' file name reappear under ctl02, the footer's index now that one row exists.
        browser.PostBack("", New Dictionary(Of String, String) From {{Footer & "ImageButton1.x", "1"}, {Footer & "ImageButton1.y", "1"}})
        Assert.Equal("P1234567", browser.Fields()("rptdocuments$ctl02$txtCardID"))
        Assert.Equal(stored, browser.Fields()("rptdocuments$ctl02$hidfootfilename"))
        ' Adding from the footer with a changed number brings the edit back as row ctl01, with the
        ' new number and the file kept.
        browser.PostBack("", New Dictionary(Of String, String) From {{"rptdocuments$ctl02$txtCardID", "P7654321"}, {"rptdocuments$ctl02$imgAdd.x", "1"}, {"rptdocuments$ctl02$imgAdd.y", "1"}})
        Assert.Equal({"P7654321", stored}, {browser.Fields()(Footer & "txtCardIdItem"), browser.Fields()(Footer & "hidrptfileName")})
        ' Deleting the only row must leave the stored file name nowhere in the page.
        browser.PostBack("", New Dictionary(Of String, String) From {{Footer & "imgDelete.x", "1"}, {Footer & "imgDelete.y", "1"}})
        Assert.DoesNotContain(stored, browser.Html)
    End Sub

    <Fact>
    Public Sub CardReaderFileFillsTheFormAndTheCardImageBecomesThePhoto()
        ' A fresh GUID gives each run its own card file in the shared Temp folder.
        Dim name = Guid.NewGuid().ToString("N")
        ' EIDAInterface reads Documents/Temp/EID_<name>.xml, so the sample is copied there under
        ' the test's name.
        File.Copy(Repo("stubs/EID_sample.xml"), Repo("web/Documents/Temp/EID_" & name & ".xml"))
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        ' The answer is {"d":"..."} with the card fields joined by '#'. They come in order: ID
        ' number, name, gender, birth date, nationality, mobile, expiry, address.
        Dim card = Regex.Match(Method(browser, "EIDAInterface", "{""paramData"":{""filename"":""" & name & """}}"), """d"":""(.*)""}").Groups(1).Value.Split("#"c)
        Assert.Equal({"784-1985-1234567-1", "RAVI KUMAR", "M", "20/03/1985", "INDIAN", "0501112223", "19/03/2029", "AL BARSHA, DUBAI"}, card)
        Dim image = "../Documents/Temp/EID_" & name & ".jpg"
        ' card(6), the expiry, is not posted. hidEIDAimgpath points at the card image beside the
        ' XML, relative to the page.
        browser.PostBack("btEIDAimg", New Dictionary(Of String, String) From {{"txtEmiratesID", card(0)}, {"txtFirstName", card(1)}, {"cmbGender", card(2)},
                         {"txtDOB", card(3)}, {"txtNationality", card(4)}, {"txtMobile", card(5)}, {"txtAddress1", card(7)}, {"hidEIDAimgpath", image}})
        Dim form = browser.Fields()
        ' The nationality text is resolved on the server to the code 2 in hidNationality.
        Assert.Equal({"784-1985-1234567-1", "RAVI KUMAR", "INDIAN", "2"}, {form("txtEmiratesID"), form("txtFirstName"), form("txtNationality"), form("hidNationality")})
        ' The path contains dots, so it is escaped before being used as a pattern.
        Assert.Matches("<img src=""" & Regex.Escape(image) & """ id=""imgPhoto""", browser.Html)
    End Sub

    <Fact>
    Public Sub KioskPatientIsListedTakenIntoTheFormAndRegistered()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        ' All search fields are empty. The answer is table markup with one row per kiosk
        ' registration, keyed by data-ptno.
        Dim list = Method(browser, "GetKIOSKRegisteredPatients", "{""paramData"":{""Searchdate"":"""",""AppBookSlno"":"""",""RegDate"":"""",""patName"":""""}}")
        Assert.Matches("<tr data-ptno='K0001'>\s*<td  class='TAL'>\d+</td>\s*<td class='TAL' >ARJUN MENON</td>", list)
        ' btnKioskReg fills the form from the kiosk registration named in hidKioskRegNo, including
        ' the doctor row's footer and the ID card number checked below.
        browser.PostBack("btnKioskReg", New Dictionary(Of String, String) From {{"hidKioskRegNo", "K0001"}})
        Dim form = browser.Fields()
        Assert.Equal({"ARJUN MENON", "0504443332", "M", "15/07/1988", "2", "R"}, {form("txtFirstName"), form("txtMobile"), form("cmbGender"), form("txtDOB"), form("hidNationality"), form("hfmenu")})
        Assert.Equal({"DR. AHMED ALI", "1", "1"}, {form("RptRegistration$ctl01$txtDoctor"), form("RptRegistration$ctl01$hidFootDoCode"), form("RptRegistration$ctl01$hdndpcode")})
        Assert.Equal("1234-5678-9012", form(Footer & "txtCardIdItem"))
        ' Posting a session with the doctor footer's imgAdd turns the kiosk's doctor into a row,
        ' which the save needs.
        browser.PostBack("", New Dictionary(Of String, String) From {{"RptRegistration$ctl01$txtSession", "MORNING"}, {"RptRegistration$ctl01$hidFootSession", "1"},
                         {"RptRegistration$ctl01$hdffootSessionCode", "1"}, {"RptRegistration$ctl01$imgAdd.x", "1"}, {"RptRegistration$ctl01$imgAdd.y", "1"}})
        ' A service number unique to this run, so LoadService at the end can only match this
        ' patient.
        Dim service = "SV-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        browser.PostBack("btnreg", New Dictionary(Of String, String) From {{"txtservice", service}})
        browser.PostBack("btnadvsav")
        Assert.Contains("ShowError('Information','Visit saved. Receipt No: ", browser.Html)
        ' The kiosk's address line 2, region and ID number and the service number typed in are stored with the patient.
        Dim number = browser.Fields()("txtPatientID")
        ' Joins the patient to its ID proof and takes the first row. @p0 is bound to the number
        ' the saved form shows.
        Dim stored = New ClassDbFunctions().GetDataTable("select p.ptc_loadd2, p.regioncode, d.ptc_idnumber from patient p join patientidproof d on d.pt_no = p.pt_no where p.pt_no = @p0", number).Rows(0)
        Assert.Equal({"BUILDING 7", "2", "1234-5678-9012"}, stored.ItemArray.Select(Function(v) v.ToString()))
        ' Looking the service up by its description must yield an option whose value is this
        ' patient's number.
        Assert.Contains("value ='" & number & "'", Method(browser, "LoadService", "{""paramData"":{""srvDesc"":""" & service & """,""blCheck"":""N""}}"))
    End Sub

    <Fact>
    Public Sub DocumentsAddedWhileRegisteringAreUploadedAndStoredAndAllCanBeRemovedLater()
        Dim browser = Site.SignedIn()
        browser.Request(Site.Page & "?Type=R")
        Dim number = browser.Fields()("txtPatientID")
        ' The second upload lands in ctl02 because the first one added row ctl01 and moved the
        ' footer.
        AddWithFile(browser, "front.png")
        AddWithFile(browser, "back.png", "2")
        Dim files = {"rptdocuments$ctl01$hidrptfileName", "rptdocuments$ctl02$hidrptfileName"}.Select(Function(f) browser.Fields()(f)).ToList()
        ' Files go to .run/ftp/PatientDocs/<number>/IDCards/ as soon as they are added, before the
        ' patient is saved. The number shown on the new form is already the folder name.
        Assert.All(files, Sub(name) Assert.True(File.Exists(Repo(".run/ftp/PatientDocs/" & number & "/IDCards/" & name)), name))
        browser.PostBack("btnreg", Patient("DOCS"))
        browser.PostBack("btnadvsav")
        ' A lambda, so the table is read again after the update. Ordering by id_code matches the
        ' row order of the files list.
        Dim stored = Function() New ClassDbFunctions().GetDataTable("select ptc_filename from patientidproof where pt_no = @p0 order by id_code", number).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToList()
        Assert.Equal(files, stored())
        Dim update = Site.SignedIn()
        update.Request(Site.Page & "?from=Patientsearch&ptno=" & number)
        ' The loop variable only counts. Each delete targets ctl01 because the next row moves up
        ' into that position.
        For Each document In files
            update.PostBack("", New Dictionary(Of String, String) From {{Footer & "imgDelete.x", "1"}, {Footer & "imgDelete.y", "1"}})
        Next
        Dim ages = Values("txtAgeYears", "35", "txtAgeMonths", "10", "txtAgeDays", "14")
        update.PostBack("btnreg", ages)
        update.PostBack("btnadvsav", ages)
        Assert.Equal("Patient details updated.", Messages(update))
        ' Deleting every row in the page and saving removes all the patient's ID proof rows.
        Assert.Empty(stored())
    End Sub

    <Fact>
    Public Sub UploadedDocumentMustEndInAnAllowedType()
        Dim browser = Site.SignedIn()
        ' Each pair is a file name and the pattern its stored name must match, where "^$" means
        ' refused. The uppercase PNG is kept, and scan.pdf.exe fails, so only the last extension
        ' is checked.
        For Each upload In {({"scan.PNG", "^scan_\d{14}\.PNG$"}), ({"scan.exe", "^$"}), ({"scanpdf", "^$"}), ({"scan.pdf.exe", "^$"})}
            ' The page is reopened each time, so every upload goes into a fresh footer at ctl01.
            browser.Request(Site.Page & "?Type=R")
            AddWithFile(browser, upload(0))
            ' The warning must appear for exactly the refused names.
            Assert.Equal(upload(1) = "^$", browser.Html.Contains("ShowError('Warning','Uploaded file type is not allowed');"))
            Assert.Matches(upload(1), browser.Fields()(Footer & "hidrptfileName"))
        Next
    End Sub

    <Fact>
    Public Sub AttachDocumentRefusesPatientNumbersThatLeaveTheirFolder()
        Dim browser = Site.SignedIn()
        ' Parent segments appear alone, leading, trailing, and with backslashes. The doubled
        ' backslashes are JSON escapes that reach the server as single ones.
        For Each ptno In {"..", "../OP000001", "OP000001/../..", "OP000001\\..\\..\\x"}
            Assert.Contains("{""d"":{""Flag"":""Failure"",""FileName"":""""}}", Method(browser, "AttachDocument",
                            "{""paramData"":{""filename"":""a.pdf"",""ptno"":""" & ptno & """,""mappath"":""""},""data"":""JVBERg==""}"))
        Next
    End Sub

    <Fact>
    Public Sub CardReaderAnswersOnlyForAFileInItsFolder()
        Dim browser = Site.SignedIn()
        ' A card file placed in web/Documents, one level above the Temp folder the reader uses.
        Dim outside = Repo("web/Documents/EID_" & Guid.NewGuid().ToString("N"))
        File.Copy(Repo("stubs/EID_sample.xml"), outside & ".xml")
        ' The first name has no file at all. The second climbs 20 levels from a subfolder and then
        ' descends the outside file's absolute path, so it would reach that file if followed as a
        ' path.
        For Each name In {Guid.NewGuid().ToString("N"), "x/" & String.Concat(Enumerable.Repeat("../", 20)) & outside.TrimStart("/"c)}
            ' Both cases must give an empty d.
            Assert.Equal("{""d"":""""}", Method(browser, "EIDAInterface", "{""paramData"":{""filename"":""" & name & """}}"))
        Next
    End Sub

End Class
