Imports System.Web
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports System.Linq
Imports System.Globalization

Partial Public Class Registration
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the whole registration and visit screen. On the first request it copies parameter
    ''' rows into hidden fields, binds every list, picks the screen mode (R for registration, V for
    ''' revisit, PV when a patient number arrives from an unnamed caller) from the query string, and
    ''' loads any patient or appointment passed in. On postbacks only the sections outside the
    ''' IsPostBack checks run again. Any exception stops the remaining setup and is only written to
    ''' the log, so the page still renders with whatever was set before the failure.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim objGenFun As New GenFunction
            ' Called before any Session value is read below.
            objGenFun.CheckSession()
            Dim dtpageload As DataTable
            ' First-request block. Hidden inputs are posted back with the form, so the values set
            ' here stay available on postbacks without being read again.
            If Not IsPostBack Then
                ' Physical folder of the current page, handed to client script through a hidden
                ' field.
                hdnServerpath.Value = Server.MapPath(".")
                ' Only the first row is read. When the table is empty, these hidden fields keep
                ' their markup values.
                dtpageload = New RegistrationBLL().GetPatientRegistrationDetails
                If dtpageload.Rows.Count > 0 Then

                    ' ToString turns a DBNull column into an empty string, so a missing parameter
                    ' reaches the client as "" and not as an error.
                    hdIsBarcodePrint.Value = dtpageload.Rows(0).Item("OPC_BARCODE_REGSCREEN").ToString
                    hdCardPrint.Value = dtpageload.Rows(0).Item("OPC_CARD_REGSCREEN").ToString
                    hidCitizenAge.Value = dtpageload.Rows(0).Item("OPN_SENCITIZEN_AGELIMIT").ToString
                    hidsencitizen_ptcode.Value = dtpageload.Rows(0).Item("SENCITIZEN_PTCODE").ToString
                    hidVisitalertYear.Value = dtpageload.Rows(0).Item("VISITALERTYEAR").ToString
                    hidforeignsccode.Value = dtpageload.Rows(0).Item("OPC_FOREIGNSCCODE").ToString
                    hidopdocvisit.Value = dtpageload.Rows(0).Item("OP_DOCVISIT").ToString
                    hidinspaymode.Value = dtpageload.Rows(0).Item("OP_INSPAYMODE").ToString()
                    hidMinPatDOB.Value = dtpageload.Rows(0).Item("PD_MINDOB").ToString
                    hidpatinfofromcardreader.Value = dtpageload.Rows(0).Item("OPC_PATINFOFROMCARDREADER").ToString
                    hdnBlockVisitLeave.Value = dtpageload.Rows(0).Item("blockvisitleave").ToString()
                    hidShowKioskReg.Value = dtpageload.Rows(0).Item("SHOWKIOSKREG").ToString()
                    '* To Retrieve the NationalID Format and MobileNo Format
                    hdnNationalIdFormat.Value = dtpageload.Rows(0).Item("OPC_NATIONALIDFORMAT").ToString
                    hdnMobileNoFormat.Value = dtpageload.Rows(0).Item("OPC_MOBILENOFORMAT").ToString
                    hdnSplFeeBasedConsFee.Value = dtpageload.Rows(0).Item("opc_splfeebasedonconsultfee").ToString
                End If
                ' Runs whether or not the parameter table had a row.
                hidHmspath.Value = _registrationBLL.GetHmsPath()
                ' Binding an empty table makes the department-count repeater render with no items
                ' on first load.
                rptDeptCount.DataSource = New DataTable
                rptDeptCount.DataBind()

            End If
            ' Set only on the first request, from the salutation lookup further down. On postbacks
            ' it stays empty.
            Dim gendervalue As String = ""
            ' Read on every request, postbacks included, so the cross-consult day count and the
            ' Mandatoryinpage class additions are emitted again each time.
            Dim rightsdt As DataTable = _registrationBLL.Getauthright
            If rightsdt.Rows.Count > 0 Then

                ' Number of days used later as the look-back window for the cross-consultation
                ' doctor list. For example, "30" makes that list cover Now minus 30 days up to
                ' Now.
                hidconsldays.Value = rightsdt.Rows(0).Item("OPN_CROSSCONSULTDAYS").ToString

                ' Only the exact value "Y" marks the four authority combos. Any other value, empty
                ' included, leaves them without the class.
                If rightsdt.Rows(0).Item("OPC_ACCEPTAUTHORITY").ToString = "Y" Then
                    objGenFun.RunScript(Me, "$('#cmbauthconsultation').addClass('Mandatoryinpage');", True)
                    objGenFun.RunScript(Me, "$('#cmbauthadvbook').addClass('Mandatoryinpage');", True)
                    objGenFun.RunScript(Me, "$('#cmbauthsplfee').addClass('Mandatoryinpage');", True)
                    objGenFun.RunScript(Me, "$('#cmbauthreg').addClass('Mandatoryinpage');", True)
                End If
                ' Same rule for the four discount-category combos: only "Y" adds the class.
                If rightsdt.Rows(0).Item("OPC_ACCEPTDISCOUNTCATEGORY").ToString = "Y" Then
                    objGenFun.RunScript(Me, "$('#cmbcatgconsultation').addClass('Mandatoryinpage');", True)
                    objGenFun.RunScript(Me, "$('#cmbcatgadvbook').addClass('Mandatoryinpage');", True)
                    objGenFun.RunScript(Me, "$('#cmbcatgsplfee').addClass('Mandatoryinpage');", True)
                    objGenFun.RunScript(Me, "$('#cmbcatgreg').addClass('Mandatoryinpage');", True)
                End If
                ' Layout switch for first load only. Visible and style changes on server controls
                ' are kept in view state, so postbacks do not need to repeat them.
                If Not IsPostBack Then
                    ' The value "U" selects the layout with PO box, emirate and country of
                    ' residence. Every other value, empty included, selects the state/region/taluk
                    ' layout. Only the "U" path writes hiduae, which later decides how address
                    ' columns are loaded.
                    If rightsdt.Rows(0).Item("opc_newregtype").ToString = "U" Then

                        lblNotUAE.Style.Add("display", "none")
                        cmbChartFor.Style.Add("display", "none")
                        txtCustomer.Style.Add("width", "96.8%")
                        lblpobox.Style.Add("display", "block")
                        txtAddress2.Visible = False
                        ' Each placeholder gives a box its meaning in this layout: txtAddress3
                        ' becomes the second address line and txtAddress4 the PO box.
                        txtAddress3.Attributes("Placeholder") = "Address Line 2"
                        txtAddress4.Attributes("Placeholder") = "P.O.Box"

                        hiduae.Value = "U"
                        lblresno.InnerHtml = "Res No."
                        lblEmirates.InnerHtml = "Emirates ID"

                        ' In this layout the home-phone box holds the resident number.
                        txtHomePhone.Attributes("Placeholder") = "Resident Number"

                        trCity.Visible = True
                        trRegion.Visible = False
                        trTaluk.Visible = False
                        cmbCOR.Visible = True

                        ' The state label is reused for the country-of-residence combo, and the
                        ' state text box is hidden.
                        lblState.InnerHtml = "Country(res.)"
                        txtState.Visible = False
                        txtAddress1.Style.Add("width", "96.4%")
                        txtAddress1.Style.Add("margin-right", "9%")
                        notUAE2.Visible = True

                        ' The present-address state label becomes a phone label, and the present
                        ' phone box is widened to fill the row.
                        lblPrState.InnerHtml = "Phone"
                        txtPrState.Visible = False
                        lblPrPhone.Visible = False
                        txtPrPhone.Style.Add("width", "95%")
                        txtPrPhone.Style.Add("float", "left")
                        _genfun.RunScript(Me, "$('.Common').hide();", True) 'HideCommon
                        chkCopy.Visible = False
                        ' Maps each box to the column name it represents. In this layout
                        ' txtAddress1 holds Ptc_Loadd3, txtAddress3 holds Ptc_Loadd4 and
                        ' txtAddress4 holds Ptc_Loadd1. The IPBE loader below fills the boxes with
                        ' that same crossing, so the two must be changed together.
                        txtAddress1.Attributes.Item("data-manname") = "Ptc_Loadd3"
                        txtAddress3.Attributes.Item("data-manname") = "Ptc_Loadd4"
                        txtAddress4.Attributes.Item("data-manname") = "Ptc_Loadd1"
                        txtPrAdd1.Attributes.Item("data-manname") = "Ptc_Pradd1"
                        txtPrAdd2.Attributes.Item("data-manname") = "Ptc_Pradd3"
                        txtWorkPlace.Attributes.Item("data-manname") = "Ptc_Pradd2"

                    Else

                        ' Non-"U" layout: the PO box label is hidden, the customer box narrows,
                        ' and txtAddress4 is shown as an ordinary fourth address line.
                        lblpobox.Style.Add("display", "none")
                        txtCustomer.Style.Add("width", "43.1%")

                        lblresno.InnerHtml = "Home Phone"

                        trCity.Visible = False
                        trRegion.Visible = True
                        trTaluk.Visible = True
                        cmbCOR.Visible = False
                        txtAddress4.Visible = True
                        notUAE2.Visible = False

                        ' Restores the present-address state box and its phone label that the
                        ' other layout hides.
                        lblPrState.InnerHtml = "State"
                        txtPrState.Visible = True
                        lblPrPhone.Visible = True
                        txtPrPhone.Style.Add("width", "39%")
                        txtPrPhone.Style.Add("float", "right")
                        _genfun.RunScript(Me, "$('.Common').show();", True) 'ShowCommon
                        lblEmirates.InnerHtml = "National ID"
                        ' Local address boxes map one-to-one to Ptc_Loadd1..4. Present-address
                        ' boxes are crossed: workplace to Pradd1, PrAdd1 to Pradd2, PrAdd2 to
                        ' Pradd4, PrAdd3 to Pradd3 and PrAdd4 to Pradd5. The IPBE loader below
                        ' uses the same crossing.
                        txtAddress1.Attributes.Item("data-manname") = "Ptc_Loadd1"
                        txtAddress2.Attributes.Item("data-manname") = "Ptc_Loadd2"
                        txtAddress3.Attributes.Item("data-manname") = "Ptc_Loadd3"
                        txtAddress4.Attributes.Item("data-manname") = "Ptc_Loadd4"
                        txtWorkPlace.Attributes.Item("data-manname") = "Ptc_Pradd1"
                        txtPrAdd1.Attributes.Item("data-manname") = "Ptc_Pradd2"
                        txtPrAdd2.Attributes.Item("data-manname") = "Ptc_Pradd4"
                        txtPrAdd3.Attributes.Item("data-manname") = "Ptc_Pradd3"
                        txtPrAdd4.Attributes.Item("data-manname") = "Ptc_Pradd5"
                    End If
                End If
            End If
            Dim objparamdt As New DataTable
            ' Comparing an Object with Nothing through = treats an empty string as Nothing too, so
            ' an empty counter code also counts as unset.
            If Session("OpCounter") = Nothing Then
                ' Request returns Nothing for an absent key, and Nothing <> "" is False in VB. So
                ' a missing cCounter and an empty cCounter both leave the session counter unset.
                If Request("cCounter") <> "" Then
                    Session("OpCounter") = Request("cCounter")
                    ' Looks up the counter's OPD code and BL code and caches them in session. When
                    ' no row comes back, those session keys keep their earlier values.
                    objparamdt = New OPAdvanceBLL().GetOPD(Session("OpCounter"))
                    If objparamdt.Rows.Count > 0 Then
                        Session("OPDCode") = objparamdt.Rows(0).Item("OPDC_CODE").ToString
                        Session("BLCode") = objparamdt.Rows(0).Item("BL_CODE").ToString
                    End If
                End If
            Else
                ' Counter already known: the two codes are read again on every request, so a
                ' change to the counter's setup is picked up on the next postback.
                objparamdt = New OPAdvanceBLL().GetOPD(Session("OpCounter"))
                If objparamdt.Rows.Count > 0 Then
                    Session("OPDCode") = objparamdt.Rows(0).Item("OPDC_CODE").ToString
                    Session("BLCode") = objparamdt.Rows(0).Item("BL_CODE").ToString
                End If
            End If
            ' Copied to hidden fields on every request, so client script always sees the session
            ' values of this request.
            hfmhcode.Value = Session("HoCode")
            hfoucode.Value = Session("OpCounter")
            hfopdcCode.Value = Session("OPDCode")

            billCounter = Session("OpCounter")
            hfBLCode.Value = Session("BLCode")
            ' Unlike the other session reads, this one calls ToString directly. A missing UserCode
            ' throws, and the outer handler then ends all remaining setup.
            userCode = Session("UserCode").ToString()
            hfuserCode.Value = userCode
            ' Delete and Print start disabled on every request, postbacks included. Anything that
            ' enables them has to run after this point.
            btDelete.Enabled = False
            btnPrint.Enabled = False
            'Handle the decimal setting of the Hospital
            Dim objHosp As New HospitalBLL
            ' An empty Criteria asks for hospitals with no filter, and only the first is used.
            ' ElementAtOrDefault returns Nothing on an empty result, so the HospitalDecimal read
            ' then throws into the outer handler.
            Dim objS As New Criteria
            Dim objHosDTO As New HospitalDto
            objHosDTO = objHosp.Retrieve(objS).ElementAtOrDefault(0)
            ' Number of decimal places used for the rounding below. With 2, a limit of 7.456 is
            ' shown as 7.46.
            decimalCount = Convert.ToDecimal(objHosDTO.HospitalDecimal)
            hiddecimalcount.Value = decimalCount
            If Not IsPostBack Then

                ' Per-user discount ceilings, read for the logged-in user and hospital. ToString
                ' on either session value throws when the key is missing.
                Dim userdislimitdt As DataTable = _registrationBLL.userdislimit(Session("UserCode").ToString(), Session("hoCode").ToString())
                If userdislimitdt.Rows.Count > 0 Then
                    hidnoninsureddisclimit.Value = userdislimitdt.Rows(0).Item("MAXDISPER").ToString
                    hidinsureddisclimit.Value = userdislimitdt.Rows(0).Item("INSUREDMAXDISC").ToString

                    ' Both limits are rounded to the hospital decimal count before display. With
                    ' MAXDISPER 7.456, INSUREDMAXDISC 10 and 2 decimals the label reads "Upto
                    ' 7.46% Non-Insured and 10% Insured rights for discount entry to " followed by
                    ' the user name.
                    userdislimitLBL.InnerHtml = "Upto " & Math.Round(Convert.ToDecimal(userdislimitdt.Rows(0).Item("MAXDISPER").ToString), CInt(Convert.ToInt16(decimalCount))).ToString & "% Non-Insured and " & Math.Round(Convert.ToDecimal(userdislimitdt.Rows(0).Item("INSUREDMAXDISC").ToString), CInt(Convert.ToInt16(decimalCount))).ToString & "% Insured rights for discount entry to " + Session("UserName").ToString()

                End If
                Dim objStaffBill As New OPBillBLL
                Dim StaffParamDT As DataTable
                ' Staff-credit settings. When no row exists, the four hidden fields get neutral
                ' defaults: payroll "N", no customer, and zero net rounding.
                StaffParamDT = objStaffBill.GetStaffcreditcustomer
                If StaffParamDT.Rows.Count > 0 Then
                    hidPayroll.Value = StaffParamDT.Rows(0).Item("OPC_PAYROLL").ToString
                    hidStaffCust.Value = StaffParamDT.Rows(0).Item("CUC_NAME").ToString
                    hidStaffCucode.Value = StaffParamDT.Rows(0).Item("OPC_STAFFCRCOCODE").ToString
                    hidOPNetRound.Value = StaffParamDT.Rows(0).Item("OPN_netDecround").ToString
                Else
                    hidPayroll.Value = "N"
                    hidStaffCust.Value = ""
                    hidStaffCucode.Value = ""
                    hidOPNetRound.Value = "0"
                End If
                ' A result of "T" means appointments are time-based. Other values are treated as
                ' token-based by the appointment and hotkey sections below.
                hdntimeortoken.Value = New RegistrationBLL().CheckTokenorTime("")
                ' Clears any photo or saved file name left in session or view state, so a fresh
                ' page starts without one.
                If Session("PatientPhoto") <> Nothing Then
                    Session("PatientPhoto") = Nothing
                End If
                If ViewState("SaveFileName") <> Nothing Then
                    ViewState("SaveFileName") = Nothing
                End If
                ' A missing or empty Sticker setting both become "", and the value is trimmed
                ' before it goes to the client.
                Dim barcodestpath As String = System.Configuration.ConfigurationManager.AppSettings("Sticker")
                If IsNothing(barcodestpath) Then
                    barcodestpath = ""
                ElseIf String.IsNullOrEmpty(barcodestpath) Then
                    barcodestpath = ""
                End If
                hidPath.Value = barcodestpath.Trim
                ' A configured default referring doctor fills the code at once. The name fields
                ' are filled only when the lookup by that code returns a row.
                Dim defDocCode As String = System.Configuration.ConfigurationManager.AppSettings("DefaultRefDoctor")
                If Not IsNothing(defDocCode) Then
                    If defDocCode.Length > 0 Then
                        hdnrefdocode.Value = defDocCode
                        Dim refdoctor As DataTable = _registrationBLL.GetrefDoctor("", "", defDocCode)
                        If refdoctor IsNot Nothing AndAlso refdoctor.Rows.Count > 0 Then
                            txtrefdoctor.Value = refdoctor.Rows(0).Item("DOC_NAME").ToString
                            hdnRefDocName.Value = refdoctor.Rows(0).Item("DOC_NAME").ToString
                        End If
                    End If
                End If
                ' BBDR entry: forces registration mode, hides search and booking buttons, and
                ' switches the session counter to the one passed in. hfoucode was already filled
                ' above from the earlier session value, so it keeps that value for this response.
                If Request("Module") = "BBDR" Then
                    hfmenu.Value = "R"
                    menu = "R"
                    btnadvncbook.Visible = False
                    btnservicewise.Visible = False
                    EIDABtn.Visible = False
                    divimgSearch.Visible = False
                    Session("OpCounter") = Request("Opcncode")
                    ' cmbPatientType is bound further down and then reselected from OPC_PTCODE
                    ' when the parameter table has a row, which replaces this choice.
                    cmbPatientType.SelectedValue = Request("Ptcode")

                End If
                ' IPBE entry: registration mode using the inpatient counter. The patient number
                ' comes from the birth-entry lookup when IpNo is given, otherwise from Patno. The
                ' form is then filled from the birth-entry record.
                If Request("Module") = "IPBE" Then
                    hfmenu.Value = "R"
                    menu = "R"
                    hdnoucode.Value = Session("IpCounterCode")
                    Session("IpCounter") = Session("IpCounterCode")
                    Session("CounterName") = Session("IPCounterName")
                    Dim IPouCode As String
                    Dim IpPtNo As String
                    Dim IpNo As String
                    IPouCode = hdnoucode.Value
                    IpPtNo = Request("Patno")
                    Session("OpCounter") = Request("oucode")
                    ' If() coalesces a missing IpNo to "", so the length test below is safe.
                    IpNo = If(Request("IpNo"), "")
                    cmbPaymentType.Enabled = False
                    btnadvncbook.Visible = False
                    btnservicewise.Visible = False
                    EIDABtn.Visible = False

                    divimgSearch.Visible = False
                    Dim regno As String
                    regno = _registrationBLL.GetBirthEntryRegPtno(IpNo.ToString)


                    ' With a non-empty IpNo the registration number comes from the birth-entry
                    ' lookup. Otherwise the Patno query value is used as given.
                    If IpNo.ToString.Length > 0 Then
                        hfPatientID.Value = _registrationBLL.GetBirthEntryRegPtno(IpNo.ToString)
                    Else
                        hfPatientID.Value = IpPtNo
                    End If
                    Dim dtBbyDetails As New DataTable
                    ' Only the first returned row is used. Every field below is filled only when
                    ' at least one row exists.
                    dtBbyDetails = _registrationBLL.GetBirthEntryReg(hfPatientID.Value, "", "", hdnrpcslno.Value)
                    If dtBbyDetails.Rows.Count > 0 Then
                        txtFirstName.Value = dtBbyDetails.Rows(0).Item("PTC_PTNAME")
                        txtFirstName.Attributes.Add("title", dtBbyDetails.Rows(0).Item("PTC_PTNAME"))
                        ' IIf evaluates both arms, so the pattern is used only where both arms are
                        ' safe: DBNull becomes "" and any other value is assigned as is.
                        txtMidname.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PtMiddleName")), "", dtBbyDetails.Rows(0).Item("PtMiddleName"))
                        txtMidname.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PtMiddleName")), "", dtBbyDetails.Rows(0).Item("PtMiddleName")))
                        txtSurname.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PtLastName")), "", dtBbyDetails.Rows(0).Item("PtLastName"))
                        txtSurname.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PtLastName")), "", dtBbyDetails.Rows(0).Item("PtLastName")))
                        txtMobile.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_MOBILE")), "", dtBbyDetails.Rows(0).Item("PTC_MOBILE"))
                        txtHomePhone.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOPHONE")), "", dtBbyDetails.Rows(0).Item("PTC_LOPHONE"))
                        txtFax.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("FAX")), "", dtBbyDetails.Rows(0).Item("FAX"))
                        txtReligion.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("RELIGION")), "", dtBbyDetails.Rows(0).Item("RELIGION"))
                        txtOccupation.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("OCCUPATION")), "", dtBbyDetails.Rows(0).Item("OCCUPATION"))
                        txtRelativeName.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("NextOfKin")), "", dtBbyDetails.Rows(0).Item("NextOfKin"))
                        txtRelation.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("KINRELATION")), "", dtBbyDetails.Rows(0).Item("KINRELATION"))
                        txtOrganisation.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("ORGANISATION")), "", dtBbyDetails.Rows(0).Item("ORGANISATION"))
                        txtMaritalStatus.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("MARRITALSTATUS")), "", dtBbyDetails.Rows(0).Item("MARRITALSTATUS"))
                        txtBloodGroup.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("BLOODGROUP")), "", dtBbyDetails.Rows(0).Item("BLOODGROUP")) 'BLOODGROUP'
                        txtPrPhone.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PRPHONE")), "", dtBbyDetails.Rows(0).Item("PRPHONE"))
                        txtPin.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOPIN")), "", dtBbyDetails.Rows(0).Item("PTC_LOPIN"))
                        ' Email is also trimmed of surrounding spaces.
                        txtEmail.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_EMAIL")), "", dtBbyDetails.Rows(0).Item("PTC_EMAIL").ToString.Trim())

                        ' ################ Address Details
                        If hiduae.Value = "U" Then
                            ' "U" layout, matching the data-manname mapping above: txtAddress1
                            ' gets PTC_LOADD3, txtAddress3 gets PTC_LOADD4 and txtAddress4 gets
                            ' PTC_LOADD1.
                            txtAddress1.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD3")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD3"))
                            txtAddress1.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD3")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD3")))

                            txtAddress3.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD4")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD4"))
                            txtAddress3.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD4")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD4")))

                            txtAddress4.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD1")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD1"))
                            txtAddress4.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD1")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD1")))

                            ' In this layout PTC_LOADD2 feeds the emirate text, and the district
                            ' code column feeds the emirate code.
                            txtEmirates.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD2")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD2"))
                            hidEmirates.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("Ptc_Dtcode")), "", dtBbyDetails.Rows(0).Item("Ptc_Dtcode"))
                            ' The city box reuses the REGION and REGIONCODE columns that the other
                            ' layout shows as region.
                            txtCity.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("REGION")), "", dtBbyDetails.Rows(0).Item("REGION"))
                            hidCity.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("REGIONCODE")), "", dtBbyDetails.Rows(0).Item("REGIONCODE"))
                            ' Present address follows the crossed mapping: PrAdd1 from PRADD1,
                            ' PrAdd2 from PRADD3, workplace from PRADD2.
                            txtPrAdd1.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD1")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD1"))
                            txtPrAdd2.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD3")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD3"))
                            txtWorkPlace.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD2")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD2"))
                        Else

                            ' Other layout: local address lines map straight, LOADD1..4 into
                            ' txtAddress1..4, each with a tooltip of the same text.
                            txtAddress1.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD1")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD1"))
                            txtAddress1.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD1")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD1")))

                            txtAddress2.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD2")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD2"))
                            txtAddress2.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD2")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD2")))

                            txtAddress3.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD3")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD3"))
                            txtAddress3.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD3")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD3")))

                            txtAddress4.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD4")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD4"))
                            txtAddress4.Attributes.Add("title", IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_LOADD4")), "", dtBbyDetails.Rows(0).Item("PTC_LOADD4")))

                            ' Each place is loaded as a pair: the description goes into the
                            ' visible box and the code into its hidden field, so lookups and
                            ' saving work from the code.
                            txtRegion.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("REGION")), "", dtBbyDetails.Rows(0).Item("REGION"))
                            hidRegion.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("REGIONCODE")), "", dtBbyDetails.Rows(0).Item("REGIONCODE"))

                            txtTaluk.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("TKC_DESC")), "", dtBbyDetails.Rows(0).Item("TKC_DESC"))
                            hidTaluk.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("TK_CODE")), "", dtBbyDetails.Rows(0).Item("TK_CODE"))

                            txtDistrict.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("DT_DESC")), "", dtBbyDetails.Rows(0).Item("DT_DESC"))
                            hidDistrict.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("Ptc_Dtcode")), "", dtBbyDetails.Rows(0).Item("Ptc_Dtcode"))

                            ' Present address uses the crossed mapping set in the layout block:
                            ' workplace from PRADD1, PrAdd1 from PRADD2, PrAdd2 from PRADD4,
                            ' PrAdd3 from PRADD3 and PrAdd4 from PRADD5.
                            txtWorkPlace.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD1")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD1"))
                            txtPrAdd1.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD2")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD2"))
                            txtPrAdd2.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD4")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD4"))
                            txtPrAdd3.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD3")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD3"))
                            txtPrAdd4.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRADD5")), "", dtBbyDetails.Rows(0).Item("PTC_PRADD5"))

                            txtState.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("ST_DESC")), "", dtBbyDetails.Rows(0).Item("ST_DESC"))
                            hidState.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("st_code")), "", dtBbyDetails.Rows(0).Item("st_code"))

                            txtPrRegion.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PRRGC_DESC")), "", dtBbyDetails.Rows(0).Item("PRRGC_DESC"))
                            hidPrRegion.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRRGCODE")), "", dtBbyDetails.Rows(0).Item("PTC_PRRGCODE"))
                            txtPrTaluk.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PRTKC_DESC")), "", dtBbyDetails.Rows(0).Item("PRTKC_DESC"))
                            hidPrTaluk.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRTKCODE")), "", dtBbyDetails.Rows(0).Item("PTC_PRTKCODE"))
                            txtPrDistrict.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PRDT_DESC")), "", dtBbyDetails.Rows(0).Item("PRDT_DESC"))
                            hidPrDistrict.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRDTCODE")), "", dtBbyDetails.Rows(0).Item("PTC_PRDTCODE"))
                            txtPrState.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PRST_DESC")), "", dtBbyDetails.Rows(0).Item("PRST_DESC"))
                            hidPrState.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PTC_PRSTCODE")), "", dtBbyDetails.Rows(0).Item("PTC_PRSTCODE"))
                            txtPrPincode.Value = IIf(IsDBNull(dtBbyDetails.Rows(0).Item("PRPIN")), "", dtBbyDetails.Rows(0).Item("PRPIN"))

                        End If
                    End If

                    ' Cancel is disabled both by client script and on the server control, so it
                    ' stays off after the client script runs.
                    _genfun.RunScript(Me, "$('#btnCancel').attr('disabled','disabled');", True)
                    btnCancel.Disabled = True
                End If
                ' Holds the first missing parameter found by the ordered checks further down. It
                ' stays "" when all are present.
                Dim errMessage As String = ""
                Dim dtOPParameter As DataTable
                ' The six product codes read here are what the mode-dependent parameter checks
                ' below test for emptiness.
                dtOPParameter = _registrationBLL.GetPatientRegistrationDetails
                If dtOPParameter.Rows.Count > 0 Then
                    reg_pd_code = dtOPParameter.Rows(0).Item("REG_PD_CODE").ToString
                    con_pd_code = dtOPParameter.Rows(0).Item("CON_PD_CODE").ToString
                    ren_pd_code = dtOPParameter.Rows(0).Item("REN_PD_CODE").ToString
                    adv_pd_code = dtOPParameter.Rows(0).Item("ADV_PD_CODE").ToString
                    mlc_pd_code = dtOPParameter.Rows(0).Item("MLC_PD_CODE").ToString
                    spl_pd_code = dtOPParameter.Rows(0).Item("SPL_PD_CODE").ToString
                End If
                ' Client script gets the session id and the application base URL. Removing
                ' PathAndQuery from AbsoluteUri leaves scheme, host and port, and ApplicationPath
                ' adds the virtual directory.
                hidEIDsessionid.Value = System.Web.HttpContext.Current.Session.SessionID
                Dim sRawUrl As String = System.Web.HttpContext.Current.Request.Url.PathAndQuery
                hidEIDpath.Value = System.Web.HttpContext.Current.Request.Url.AbsoluteUri.Replace(sRawUrl, "") + System.Web.HttpContext.Current.Request.ApplicationPath
                ' Builds the payment-mode list from counter flags, in the fixed order Cash,
                ' Credit, Complimentary, OpCredit. Only flags equal to "Y" add an item. When no
                ' settlement row is found, the combo is not bound at all.
                Dim dtSettlement As DataTable = _registrationBLL.GetParamDataSub(Session("HoCode"), Session("OpCounter"))
                If dtSettlement.Rows.Count > 0 Then
                    Dim dtPaymode As DataTable = New DataTable
                    Dim dr As DataRow
                    dtPaymode.Columns.Add("desc")
                    dtPaymode.Columns.Add("value")
                    If dtSettlement.Rows(0).Item("CNC_CASHTYPE").ToString = "Y" Then
                        dr = dtPaymode.NewRow()
                        dr("value") = "C"
                        dr("desc") = "Cash"
                        dtPaymode.Rows.Add(dr)
                    End If
                    If dtSettlement.Rows(0).Item("CNC_CREDITTYPE").ToString = "Y" Then
                        dr = dtPaymode.NewRow()
                        dr("value") = "R"
                        dr("desc") = "Credit"
                        dtPaymode.Rows.Add(dr)
                    End If
                    If dtSettlement.Rows(0).Item("CNC_COMPLITYPE").ToString = "Y" Then
                        dr = dtPaymode.NewRow()
                        dr("value") = "M"
                        dr("desc") = "Complimentary"
                        dtPaymode.Rows.Add(dr)
                    End If
                    If dtSettlement.Rows(0).Item("CNC_OPCREDITTYPE").ToString = "Y" Then
                        dr = dtPaymode.NewRow()
                        dr("value") = "O"
                        dr("desc") = "OpCredit"
                        dtPaymode.Rows.Add(dr)
                    End If
                    cmbPaymentType.DataSource = dtPaymode
                    cmbPaymentType.DataTextField = dtPaymode.Columns("desc").ToString()
                    cmbPaymentType.DataValueField = dtPaymode.Columns("value").ToString()
                    cmbPaymentType.DataBind()
                End If
                ' Picks the gender that belongs to the title currently selected, from SAC_SEX in
                ' the first salutation row.
                Dim dtsga As New DataTable
                dtsga = _registrationBLL.GetSalutationForRegistration(cmbtitle.SelectedValue)
                If dtsga.Rows.Count > 0 Then
                    gendervalue = dtsga.Rows(0).Item("SAC_SEX").ToString
                    cmbGender.SelectedValue = gendervalue
                End If
                If Request("from") = "PendindVisitRequisition" Then
                    ' ToString on the query value throws when vsrqslno is absent while from has
                    ' this value.
                    hidVrqSlNo.Value = Request("vsrqslno").ToString
                End If
                ' "S" marks a new entry. It is switched to "E" below when the page is opened from
                ' a search for editing.
                hdnedit.Value = "S"
                imgRemove.Visible = False
                imgAttach.Visible = False
                ' The authority table and the category table are each bound to four combos. Every
                ' lookup list gets a "--Select--" item with value "0" inserted at the top after
                ' binding.
                disauthDT = objopbill.GetRPDiscountAuthority("")
                discatgDT = objopbill.GetRPDiscountCategory("")
                visaDT = objopbill.GetVisaStat("")
                CORDT = objopbill.GetCOR("")
                ENCTRSRTTYPEDT = objopbill.GetEnctrStrtType("")
                ENCTRTYPEDT = objopbill.GetEnctrtype("")
                cmbvisastat.DataSource = visaDT
                cmbvisastat.DataTextField = visaDT.Columns("vtc_desc").ToString()
                cmbvisastat.DataValueField = visaDT.Columns("vt_code").ToString()
                cmbvisastat.DataBind()
                cmbvisastat.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbvisastat.Value = ""

                cmbCOR.DataSource = CORDT
                cmbCOR.DataTextField = CORDT.Columns("NCC_COUNTRY").ToString()
                cmbCOR.DataValueField = CORDT.Columns("nc_code").ToString()
                cmbCOR.DataBind()
                cmbCOR.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbCOR.Value = ""

                cmbncntrstrttype.DataSource = ENCTRSRTTYPEDT
                cmbncntrstrttype.DataTextField = ENCTRSRTTYPEDT.Columns("ECC_DESC").ToString()
                cmbncntrstrttype.DataValueField = ENCTRSRTTYPEDT.Columns("EC_CODE").ToString()
                cmbncntrstrttype.DataBind()
                cmbncntrstrttype.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbncntrstrttype.Value = ""

                cmbncntrtype.DataSource = ENCTRTYPEDT
                cmbncntrtype.DataTextField = ENCTRTYPEDT.Columns("ECC_DESC").ToString()
                cmbncntrtype.DataValueField = ENCTRTYPEDT.Columns("EC_CODE").ToString()
                cmbncntrtype.DataBind()
                cmbncntrtype.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbncntrtype.Value = ""

                cmbauthconsultation.DataSource = disauthDT
                cmbauthconsultation.DataTextField = disauthDT.Columns("DAC_DESC").ToString()
                cmbauthconsultation.DataValueField = disauthDT.Columns("DA_CODE").ToString()
                cmbauthconsultation.DataBind()
                cmbauthconsultation.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbauthconsultation.Value = ""

                cmbauthadvbook.DataSource = disauthDT
                cmbauthadvbook.DataTextField = disauthDT.Columns("DAC_DESC").ToString()
                cmbauthadvbook.DataValueField = disauthDT.Columns("DA_CODE").ToString()
                cmbauthadvbook.DataBind()
                cmbauthadvbook.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbauthadvbook.Value = ""

                cmbauthsplfee.DataSource = disauthDT
                cmbauthsplfee.DataTextField = disauthDT.Columns("DAC_DESC").ToString()
                cmbauthsplfee.DataValueField = disauthDT.Columns("DA_CODE").ToString()
                cmbauthsplfee.DataBind()
                cmbauthsplfee.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbauthsplfee.Value = ""

                cmbauthreg.DataSource = disauthDT
                cmbauthreg.DataTextField = disauthDT.Columns("DAC_DESC").ToString()
                cmbauthreg.DataValueField = disauthDT.Columns("DA_CODE").ToString()
                cmbauthreg.DataBind()
                cmbauthreg.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbauthreg.Value = ""

                cmbcatgconsultation.DataSource = discatgDT
                cmbcatgconsultation.DataTextField = discatgDT.Columns("DCC_DESC").ToString()
                cmbcatgconsultation.DataValueField = discatgDT.Columns("DC_CODE").ToString()
                cmbcatgconsultation.DataBind()
                cmbcatgconsultation.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbcatgconsultation.Value = ""

                cmbcatgadvbook.DataSource = discatgDT
                cmbcatgadvbook.DataTextField = discatgDT.Columns("DCC_DESC").ToString()
                cmbcatgadvbook.DataValueField = discatgDT.Columns("DC_CODE").ToString()
                cmbcatgadvbook.DataBind()
                cmbcatgadvbook.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbcatgadvbook.Value = ""

                cmbcatgsplfee.DataSource = discatgDT
                cmbcatgsplfee.DataTextField = discatgDT.Columns("DCC_DESC").ToString()
                cmbcatgsplfee.DataValueField = discatgDT.Columns("DC_CODE").ToString()
                cmbcatgsplfee.DataBind()
                cmbcatgsplfee.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbcatgsplfee.Value = ""

                cmbcatgreg.DataSource = discatgDT
                cmbcatgreg.DataTextField = discatgDT.Columns("DCC_DESC").ToString()
                cmbcatgreg.DataValueField = discatgDT.Columns("DC_CODE").ToString()
                cmbcatgreg.DataBind()
                cmbcatgreg.Items.Insert(0, New ListItem("--Select--", "0"))
                cmbcatgreg.Value = ""
                ' One table variable is reused for bank payment types, banks and swipe machines.
                ' The placeholder item is inserted even when a lookup returns no rows, so an empty
                ' result leaves only "--Select--".
                Dim cbbankpymt As New DataTable()
                Dim objAdvBill As New OPAdvanceBLL()
                cbbankpymt.Clear()
                cbbankpymt = objAdvBill.GetBankPaymentDetails()
                If cbbankpymt.Rows.Count > 0 Then
                    ddlBankpymt.DataSource = cbbankpymt
                    ddlBankpymt.DataTextField = "Bpc_Paytypes"
                    ddlBankpymt.DataValueField = "Bp_Code"
                    ddlBankpymt.DataBind()
                End If
                ddlBankpymt.Items.Insert(0, New ListItem("--Select--", "0"))
                cbbankpymt.Clear()
                cbbankpymt = objAdvBill.GetBankDetails()
                If cbbankpymt.Rows.Count > 0 Then
                    ddlBank.DataSource = cbbankpymt
                    ddlBank.DataTextField = "Bkc_Desc"
                    ddlBank.DataValueField = "Bkc_Code"
                    ddlBank.DataBind()
                End If
                ddlBank.Items.Insert(0, New ListItem("--Select--", "0"))

                cbbankpymt.Clear()
                cbbankpymt = objAdvBill.GetSwipemachines()
                If cbbankpymt.Rows.Count > 0 Then
                    ddlSwipe.DataSource = cbbankpymt
                    ddlSwipe.DataTextField = "Swc_Desc"
                    ddlSwipe.DataValueField = "Bkc_Code"
                    ddlSwipe.DataBind()
                End If
                ddlSwipe.Items.Insert(0, New ListItem("--Select--", "0"))

                Dim objsaluation As New SalutationBLL()
                Dim objSettings As New SettingsBLL()
                Dim objPtType As DataTable
                Dim dt As DataTable
                objPtType = New DataTable()
                dt = New DataTable()
                ' The nationality default is applied only when the box is empty. It needs at least
                ' one parameter row: with none, Rows(0) throws into the outer handler.
                If txtNationality.Value <> "" Then
                Else
                    Dim patientdt As DataTable = New RegistrationBLL().GetPatientRegistrationDetails
                    txtNationality.Value = patientdt.Rows(0).Item("OPC_NATION").ToString()
                    If txtNationality.Value <> "" Then
                        Dim patientexdt As DataTable = New DataTable
                        ' Resolves the default nationality name to its code. The code stays unset
                        ' when no match is found.
                        patientexdt = objSettings.GetNationality(txtNationality.Value, "", "")
                        If patientexdt.Rows.Count > 0 Then
                            hidNationality.Value = patientexdt.Rows(0).Item("NC_CODE").ToString
                        End If
                    End If
                End If
                ' The hospital Criteria is cleared and reused to fetch this hospital's
                ' multi-hospital row by MH_Code.
                objS.Clear()
                objS.Add("MH_Code", "=", Session("HoCode"), " ")
                Dim dtobjMH As DataTable = New MultiHospitalBLL().RetrieveAsDt(objS)
                If dtobjMH.Rows.Count <> 0 Then
                    hdnTaxOnNet.Value = dtobjMH.Rows(0).Item("MHC_TAXONNET").ToString
                    hdnMHCGST.Value = dtobjMH.Rows(0).Item("MHC_GST").ToString
                    ' Concatenating with "" turns a DBNull column into an empty string instead of
                    ' throwing.
                    hdnUserShift.Value = dtobjMH.Rows(0).Item("MHC_USERCASHSHIFT") & ""
                    hdnManualRefDr.Value = dtobjMH.Rows(0).Item("MHC_REFDRFREETEXT") & ""
                    hdnDigitalBill.Value = dtobjMH.Rows(0).Item("MHC_DIGITALBILL") & ""
                    ' Only "N" hides all tax display and unticks tax-required. Any other value,
                    ' empty included, shows the tax parts with tax required ticked.
                    If hdnMHCGST.Value = "N" Then
                        TaxReq.Visible = False
                        chkTaxReqd.Checked = False
                        divtotaltax.Visible = False
                        divtotaltaxtd.Visible = False
                    Else
                        divtotaltaxtd.Visible = True
                        TaxReq.Visible = True
                        chkTaxReqd.Checked = True
                        divtotaltax.Visible = True
                    End If
                End If


                Dim TaxDetailDT As New DataTable
                ' Tax setup for each fee head. When hfmenu is "R" the registration fee uses the
                ' Reg_ columns, otherwise the Regren_ columns. DBNull codes become "" and DBNull
                ' rates and names become 0.
                TaxDetailDT = _registrationBLL.GetprocedureTaxDetails()
                If TaxDetailDT.Rows.Count > 0 Then
                    If hfmenu.Value = "R" Then
                        hidRegtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Reg_Taxcode"))
                    Else
                        hidRegtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Regren_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Regren_Taxcode"))
                    End If

                    hidAdvtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Adv_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Adv_Taxcode"))
                    hidSpltxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Spl_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Spl_Taxcode"))
                    hidMlctxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Mlc_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Mlc_Taxcode"))

                    ' Head tax codes always come from the Reg_ columns, whatever the mode.
                    hidRegheadtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Reg_Taxcode"))
                    hidAdvheadtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Adv_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Adv_Taxcode"))
                    hidSplheadtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Spl_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Spl_Taxcode"))
                    hidMlcheadtxcode.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Mlc_Taxcode")) = True, "", TaxDetailDT.Rows(0).Item("Mlc_Taxcode"))

                    If hfmenu.Value = "R" Then
                        hidRegtaxper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Taxper")) = True, 0, TaxDetailDT.Rows(0).Item("Reg_Taxper"))
                    Else
                        hidRegtaxper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Regren_Taxper")) = True, 0, TaxDetailDT.Rows(0).Item("Regren_Taxper"))
                    End If

                    hidAdvtaxper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Adv_Taxper")) = True, 0, TaxDetailDT.Rows(0).Item("Adv_Taxper"))
                    hidSpltaxper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Spl_Taxper")) = True, 0, TaxDetailDT.Rows(0).Item("Spl_Taxper"))
                    hidMlctaxper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Mlc_Taxper")) = True, 0, TaxDetailDT.Rows(0).Item("Mlc_Taxper"))

                    If hfmenu.Value = "R" Then
                        hidRegtxname.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Reg_Taxname"))
                    Else
                        hidRegtxname.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Regren_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Regren_Taxname"))
                    End If

                    hidAdvtxname.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Adv_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Adv_Taxname"))
                    hidSpltxname.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Spl_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Spl_Taxname"))
                    ' The MLC tax name is read from the Reg_Mlcname column, both here and for the
                    ' MLC head below.
                    hidMlctxname.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Mlcname")) = True, 0, TaxDetailDT.Rows(0).Item("Reg_Mlcname"))

                    If hfmenu.Value = "R" Then
                        Taxheadreg.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Reg_Taxname"))
                    Else
                        Taxheadreg.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Regren_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Regren_Taxname"))
                    End If

                    TaxheadAdv.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Adv_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Adv_Taxname"))
                    TaxheadSpl.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Spl_Taxname")) = True, 0, TaxDetailDT.Rows(0).Item("Spl_Taxname"))
                    Taxheadmlc.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Mlcname")) = True, 0, TaxDetailDT.Rows(0).Item("Reg_Mlcname"))
                    If hfmenu.Value = "R" Then
                        hidRegtaxsplitper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Reg_Taxsplitper")) = True, 0, TaxDetailDT.Rows(0).Item("Reg_Taxsplitper"))
                    Else
                        hidRegtaxsplitper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Regren_Taxsplitper")) = True, 0, TaxDetailDT.Rows(0).Item("Regren_Taxsplitper"))
                    End If

                    hidAdvtaxsplitper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Adv_Taxsplitper")) = True, 0, TaxDetailDT.Rows(0).Item("Adv_Taxsplitper"))
                    hidSpltaxsplitper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Spl_Taxsplitper")) = True, 0, TaxDetailDT.Rows(0).Item("Spl_Taxsplitper"))
                    hidMlctaxsplitper.Value = If(IsDBNull(TaxDetailDT.Rows(0).Item("Mlc_Taxsplitper")) = True, 0, TaxDetailDT.Rows(0).Item("Mlc_Taxsplitper"))
                End If

                FillRepeater("")

                ' Emergency stays ticked only while patient types are bound and
                ' GetPatientTypeDetails runs, and is cleared again right after.
                chkEmergency.Checked = True
                objPtType = objSettings.Getpatienttype("", "")
                cmbPatientType.DataSource = objPtType
                cmbPatientType.DataTextField = "PTC_DESC"
                cmbPatientType.DataValueField = "PT_CODE"
                cmbPatientType.DataBind()

                dt = _registrationBLL.GetSalutationForRegistration("")
                cmbtitle.DataSource = dt
                cmbtitle.DataTextField = "SaAlias"
                cmbtitle.DataValueField = "SaCode"
                cmbtitle.DataBind()

                ' Default patient type from OPC_PTCODE. pattype is set to the combo name only when
                ' that row exists, and is then passed to GetPatientTypeDetails.
                Dim dtPat As DataTable = New RegistrationBLL().GetPatientRegistrationDetails
                If dtPat.Rows.Count > 0 Then
                    cmbPatientType.SelectedValue = dtPat.Rows(0).Item("OPC_PTCODE").ToString

                    pattype = "cmbPatientType"
                End If
                GetPatientTypeDetails(pattype)

                chkEmergency.Checked = False
                ' The registration date comes from the server's date source, is parsed as
                ' dd/MM/yyyy and written back in the same format.
                Dim ServerDate As String = New BillRefundBLL().GetDate
                Dim dtServerDate As DateTime
                _genfun.ConvertToDate(ServerDate, dtServerDate, "dd/MM/yyyy")
                txtRegDate.Value = _genfun.GetDateString(dtServerDate, "dd/MM/yyyy")
                txtPatientID.Disabled = True
                hdnvisitcount.Value = ""
                hdnisseparate.Value = ""
                LoadAuthority(Session("UserCode").ToString())
                Dim ac As String = ""
                ac = System.IO.Path.GetFileNameWithoutExtension(Request.Url.AbsolutePath)
                ' The Insurance module passes the patient number straight into both patient-id
                ' fields.
                If Request("Module") = "Insurance" Then
                    txtPatientID.Value = Request("ptno")
                    hfPatientID.Value = Request("ptno")
                End If
                ' Appointment entry: a booking serial, an Appointment or Appm origin, or a booking
                ' serial already in hdnbkslno. The client dialog title bar is hidden and hospital,
                ' doctor and booking serial are taken from the query.
                If Request("Bkslno") <> "" Or Request("From") = "Appointment" Or Request("From") = "Appm" Or hdnbkslno.Value.Trim <> "" Then
                    _genfun.RunScript(Me, "$('.ui-dialog-titlebar').hide();", True)
                    hfmhcode.Value = Request("MhCode")
                    hfDoCode.Value = Request("DoCode")
                    hdnbkslno.Value = Request("Bkslno")

                    ' Time mode keeps the appointment time, token mode keeps the token. The
                    ' literal "undefined" is checked because client script can pass that text for
                    ' an unset value.
                    If hdntimeortoken.Value = "T" Then
                        If Request("Time") <> "undefined" And Request("Time") <> "" Then
                            ' Convert.ToDateTime parses with the current culture and keeps only
                            ' the 24-hour time. For example, "2:05 PM" becomes "14:05:00".
                            hdntime.Value = Convert.ToDateTime(Request("Time")).ToString("HH:mm:ss")
                        Else
                            hdntime.Value = ""
                        End If
                    Else
                        If Request("Token") <> "undefined" And Request("Token") <> "" Then
                            hdntoken.Value = Request("Token")
                        Else
                            hdntoken.Value = ""
                        End If
                    End If
                    ' Outside the mode check, so a supplied token is stored in time mode as well.
                    If Request("Token") <> "undefined" And Request("Token") <> "" Then hdntoken.Value = Request("Token")
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();", False)
                    FillRepeater("")
                    LoadAppointment(Request("Bkslno"))
                    ' The doctor and session handlers are called directly with this event's sender
                    ' and args, so they run as part of this load.
                    btDoctor_ServerClick(sender, e)
                    btSession_ServerClick(sender, e)
                    ' Type "V" starts a client-side patient search. Any other non-empty Type
                    ' clicks the add button of the first registration row.
                    If Request("Type") <> "undefined" And Request("Type") <> "" Then
                        If Request("Type") = "V" Then
                            _genfun.RunScript(Me, "$('#Loading').css('display','block');$('#btPatientSearch').click(); $('#txtPatientID').attr('disabled', false);", True)
                        Else
                            _genfun.RunScript(Me, "$('#RptRegistration_imgAdd').click();", True)
                        End If
                    End If
                End If
                ' Package booking entry: copies booking details into hidden fields, loads the
                ' patient from the package booking and uses the package date as the document date.
                If Request("punslno") <> "" And Request("From") = "package" Then
                    _genfun.RunScript(Me, "$('.ui-dialog-titlebar').hide();", True)
                    hfmhcode.Value = Session("hoCode").ToString
                    hfDoCode.Value = Request("DoCode")
                    hfDoCname.Value = Request("docname")
                    hdPunslno.Value = Request("punslno")
                    hidoutlet.Value = Request("OuCode")
                    hidpkcode.Value = Request("pkcode")
                    pkdate.Value = Request("pdate")
                    hidmemslno.Value = Request("memslno")
                    hidportaltab.Value = "Y"
                    LoadPatientFromPBook(hdPunslno.Value, hidmemslno.Value)
                    ' billDate is parsed from the package date as dd/MM/yyyy and then copied to
                    ' hfDocDate.
                    _genfun.ConvertToDate(pkdate.Value, billDate, "dd/MM/yyyy")
                    hfDocDate.Value = billDate
                    _genfun.RunScript(Me, "$('#RptRegistration_imgAdd').click();", True)
                    _genfun.RunScript(Me, "Tabsetting();SetToken();SetDateFormat();", False)
                End If
                ' Origin decides the mode. Patient search means registration edit ("RU"), visit
                ' search means visit edit ("VU"), and otherwise registration mode shows the yearly
                ' MRD serial when the parameter asks for it.
                If Request("from") = "Patientsearch" Then
                    EditDelRights()
                    menu = "R"
                    hfmenu.Value = "R"
                    hdupdfrom.Value = "RU"
                    btnadvncbook.Visible = False
                ElseIf Request("from") = "OPVisitEntrySearch" Then
                    EditDelRights()
                    menu = "V"
                    hfmenu.Value = "V"
                    hdupdfrom.Value = "VU"
                    btnadvncbook.Visible = False
                    btDelete.ToolTip = "Cancel Visit"
                    divimgSearch.ToolTip = "Search Visit"
                    txtPatientID.Disabled = True
                ElseIf hfmenu.Value = "R" Or Request("Type") = "R" Then
                    Dim dtOP As DataTable
                    dtOP = New RegistrationBLL().GetPatientRegistrationDetails
                    If dtOP.Rows.Count > 0 Then
                        ' Only "Y" fetches and shows a new MRD serial. Any other value hides the
                        ' box.
                        If dtOP.Rows(0).Item("OPC_MRDYEARLYSERNO_REQ").ToString = "Y" Then
                            txtmrdserial.InnerHtml = _registrationBLL.GetMRDSerialno()
                            Divmrd.Visible = True
                        Else
                            txtmrdserial.InnerHtml = ""
                            Divmrd.Visible = False
                        End If
                    End If
                Else
                    txtmrdserial.InnerHtml = ""
                    Divmrd.Visible = False
                End If

                RunScript("$('#chkInsurance').prop('checked', false);", True)
                ' A patient number from any origin except visitregsearch: edit from patient
                ' search, IPBE registration, edit from visit search, or revisit otherwise.
                ' visitregsearch is handled further down.
                If (Request("ptno") <> "" And Request("from") <> "visitregsearch") Then
                    ac = System.IO.Path.GetFileNameWithoutExtension(Request.Url.AbsolutePath)
                    hfpagename.Value = Request("from")
                    If Request("from") = "Patientsearch" Then
                        hdnedit.Value = "E"
                        EditDelRights()
                        Dim tmpRegNo As String
                        tmpRegNo = txtPatientID.Value
                        hfmenu.Value = "R"
                        hfPatientID.Value = Request("ptno")
                        hdnrpcslno.Value = Request("rpcslno")
                        hdnvisitslno.Value = Request("vscslno")
                        LoadPatient("")
                        ' Credit-limit loading is run through its click handler as part of the
                        ' edit load.
                        btncreditlmit_ServerClick(sender, e)
                        LoadReceiptDetails()
                        hidSearchValues.Value = "update"
                        hidNewIns.Value = "update"
                        divPatientTitle.InnerHtml = "Registration"
                        registrationlablId.InnerHtml = "Registration"
                        hfpagename.Value = "Registration"
                        ' The DOB is JavaScript-encoded so quotes in it cannot break the SetAge
                        ' call.
                        RunScript("SetAge('" + HttpUtility.JavaScriptStringEncode(txtDOB.Value.Trim) + "');", True)
                        If Request("Emergency") = "Y" Then
                            chkEmergency.Checked = True    'made check to true,if patient search is for emergency patient  
                        End If
                        lblVisit.Visible = False
                        txtVisitNo.Visible = False
                        lblDate.Visible = False
                        txtDate.Visible = False

                        crosscnltnDIV.Visible = False
                        divInsurance1.Visible = False
                        divInsurance2.Visible = False
                        grdInsurance.Visible = True
                        btnInsurence.Visible = True

                    ElseIf Request("from") = "OPB" And Request("Module") = "IPBE" Then
                        hfmenu.Value = "R"
                        divPatientTitle.InnerHtml = "Registration"
                        lblVisit.Visible = True
                        txtVisitNo.Visible = True
                        lblDate.Visible = True
                        txtDate.Visible = True
                        hidNewIns.Value = "Y"

                        divInsurance1.Visible = False
                        divInsurance2.Visible = False
                        grdInsurance.Visible = True
                        btnInsurence.Visible = True
                        lblRegDate.InnerText = "Date"
                        lblDate.InnerText = "Reg. Date"
                    ElseIf Request("from") = "OPVisitEntrySearch" Then
                        hdnedit.Value = "E"
                        EditDelRights()


                        ' Visit edit: patient, visit number and serials come from the query before
                        ' LoadPatient reads them.
                        hfPatientID.Value = Request("ptno")
                        hfvisitno.Value = Request("visitno")
                        txtVisitNo.Value = hfvisitno.Value
                        hfmenu.Value = "V"
                        hfPatientID.Value = Request("ptno")
                        hdnrpcslno.Value = Request("rpcslno")
                        hdnvisitslno.Value = Request("vscslno")
                        LoadPatient("")
                        LoadReceiptDetails()
                        btncreditlmit_ServerClick(sender, e)
                        hidSearchValues.Value = "update"
                        hidNewIns.Value = "update"
                        divPatientTitle.InnerHtml = "Patient Visit"
                        hfpagename.Value = "OPVisitEntry"
                        registrationlablId.InnerHtml = " Reg.Renewal"
                        RunScript("SetAge('" + HttpUtility.JavaScriptStringEncode(txtDOB.Value.Trim) + "');", True)
                        If Request("Emergency") = "Y" Then
                            chkEmergency.Checked = True    'made check to true,if patient search is for emergency patient  
                        End If
                        lblVisit.Visible = True
                        txtVisitNo.Visible = True
                        lblDate.Visible = True
                        txtDate.Visible = True
                        divInsurance1.Visible = False
                        divInsurance2.Visible = False
                        crosscnltnDIV.Visible = True 'For CrossConsultation Button Visible
                        grdInsurance.Visible = True
                        btnInsurence.Visible = True
                        lblRegDate.InnerText = "Date"
                        lblDate.InnerText = "Reg. Date"
                    Else
                        ' Fallback for a patient number from any other origin: pending revisit
                        ' mode "PV" with the doctor from the query, followed by a server-side
                        ' patient search.
                        registrationlablId.InnerText = " Reg.Renewal"
                        hfmenu.Value = "PV"
                        hidNewIns.Value = "Y"
                        hfPatientID.Value = Request("ptno")
                        txtPatientID.Value = Request("ptno")
                        hfpendingvisitdocode.Value = Request("docode")
                        hfpendingvisitdoname.Value = Request("docname")
                        hidSearchValues.Value = "insert"
                        radnone.Checked = True
                        txtPatientID.Focus()
                        btDeletePatient.Disabled = False
                        divPatientTitle.InnerHtml = "Patient Revisit"
                        lblVisit.Visible = True
                        txtVisitNo.Visible = True
                        lblDate.Visible = True
                        txtDate.Visible = True
                        hdnvsreqslno.Value = Request("vsrqslno")
                        btPatientSearch_ServerClick(sender, e)

                        divInsurance1.Visible = False
                        divInsurance2.Visible = False
                        grdInsurance.Visible = True
                        btnInsurence.Visible = True
                        lblRegDate.InnerText = "Date"
                        lblDate.InnerText = "Reg. Date"

                    End If
                End If

                ' With no page origin, no mode and no booking serial, any patient id left over is
                ' cleared.
                If hfpagename.Value = "" And hfmenu.Value = "" And Request("bkslno") = "" Then
                    txtPatientID.Value = "" 'default value-for nothing visit entry
                End If
                ' hfpagename stays empty when no patient-number branch above ran or when from was
                ' absent. Then the mode comes from Type, unless menu was already set.
                If hfpagename.Value = "" Then
                    ' menu is also compared with the literal text "Nothing", besides "".
                    If menu = "" Or menu = "Nothing" Then
                        hfmenu.Value = Request("Type")
                    End If
                    If hfmenu.Value = "V" Then
                        lblbillno.Visible = True
                        txtBillNo.Visible = True
                        txtPatientID.Disabled = False
                        registrationlablId.InnerText = " Reg.Renewal"
                        hfmenu.Value = "V"
                        hidNewIns.Value = "Y"
                        hidSearchValues.Value = "insert"
                        radnone.Checked = True
                        divPatientTitle.InnerHtml = "Patient Revisit"
                        lblVisit.Visible = True
                        txtVisitNo.Visible = True
                        lblDate.Visible = True
                        txtDate.Visible = True
                        crosscnltnDIV.Visible = True 'for crossconsultation
                        lblVisit.Visible = True
                        txtVisitNo.Visible = True
                        ' Visit mode shows the bill number, fetches the next visit number and
                        ' re-enables the patient-id box.
                        GetVisitNo()
                        divInsurance1.Visible = False
                        divInsurance2.Visible = False
                        grdInsurance.Visible = True
                        btnInsurence.Visible = True
                        lblRegDate.InnerText = "Date"
                        lblDate.InnerText = "Reg. Date"
                        If txtPatientID.Value <> "" Then
                            ' A patient id already present is checked for revisit first. On
                            ' failure the method returns at once, so nothing below, rights and
                            ' client scripts included, runs for this request.
                            If ValidationForRevisit() = False Then
                                Exit Sub
                            End If
                        End If

                        btDelete.ToolTip = "Cancel Visit"
                        divimgSearch.ToolTip = "Search Visit"
                        txtPatientID.Focus()
                    ElseIf hfmenu.Value = "R" Then
                        lblbillno.Visible = False
                        txtBillNo.Visible = False
                        bt = "e"
                        registrationlablId.InnerText = "Registration"
                        hfmenu.Value = "R"
                        hidNewIns.Value = "Y"
                        radnone.Checked = True
                        cmbtitle.Focus()
                        ' Registration mode generates a new patient number and shows insurance
                        ' entry inline instead of through the grid and button.
                        GeneratePatientNo()
                        crosscnltnDIV.Visible = False
                        divPatientTitle.InnerHtml = "Registration"
                        lblVisit.Visible = False
                        txtVisitNo.Visible = False
                        lblDate.Visible = False
                        txtDate.Visible = False
                        txtVisitNo.Visible = False
                        lblVisit.Visible = False
                        divInsurance1.Visible = True
                        divInsurance2.Visible = True
                        grdInsurance.Visible = False
                        btnInsurence.Visible = False
                    ElseIf hfmenu.Value = "" Then
                        divPatientTitle.InnerHtml = "Patient Visit"

                    End If

                End If

                ' Fees are loaded for new entries only. Edits keep the fees loaded with the
                ' patient.
                If hidSearchValues.Value <> "update" Then  'not editing
                    GetOpFeeDetails()
                End If
                ' The document date is parsed from the registration date box after it may have
                ' been changed by a loaded patient.
                _genfun.ConvertToDate(txtRegDate.Value, billDate, "dd/MM/yyyy")
                hfDocDate.Value = billDate

                If Request("punslno") <> "" And Request("From") = "package" Then
                    btDoctor_ServerClick(sender, e)
                    btSession_ServerClick(sender, e)
                End If
                ' A cash payment type locks the customer box.
                If cmbPaymentType.SelectedValue = "C" Then

                    txtCustomer.Disabled = True

                End If

                ' Checks run in order and stop at the first gap. For example, in mode "V" with an
                ' empty renewal code the renewal message is kept and the later checks are skipped.
                ' Modes other than "R" and "V" skip the first check.
                If hfmenu.Value = "R" Then
                    If reg_pd_code = "" Then
                        errMessage = "Registration Description not selected in parameter "
                    End If
                ElseIf hfmenu.Value = "V" Then
                    If ren_pd_code = "" Then
                        errMessage = "Registration Renewal description not set in parameter"
                    End If
                End If

                If errMessage = "" Then
                    If con_pd_code = "" Then
                        errMessage = "Consultation description not set in parameter"
                    End If
                End If
                If errMessage = "" Then
                    If adv_pd_code = "" Then
                        errMessage = "Advance description not set in parameter"
                    End If
                End If
                If errMessage = "" Then
                    If mlc_pd_code = "" Then
                        errMessage = "MLC description not set in parameter"
                    End If
                End If
                If errMessage = "" Then
                    If spl_pd_code = "" Then
                        errMessage = "Special description not set in parameter"
                    End If
                End If

                ' Mode and message are JavaScript-encoded before being placed in the script. An
                ' empty message is passed when every code is set.
                _genfun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');SetDateFormat(); maskedit();ShowMissingMapping('" & HttpUtility.JavaScriptStringEncode(errMessage) & "');", True)

                If hfmenu.Value = "V" Then
                    _genfun.RunScript(Me, "$('#txtPatientID').focus();", True)
                    _genfun.RunScript(Me, "$('#btnAdvance').css('display','block');", True)
                Else
                    _genfun.RunScript(Me, "$('#btnAdvance').css('display','none');", True)
                End If
                BindPatientInsurance()
                ' A revisit with pt_no fills the id fields and clicks the search button on the
                ' client.
                If Request("Type") = "V" And Request("pt_no") <> "" Then
                    txtPatientID.Value = Request("pt_no")
                    hfPatientID.Value = Request("pt_no")

                    _genfun.RunScript(Me, "$('#btPatientSearch').click(); $('#txtPatientID').attr('disabled', false);", True)

                End If
                'Get patient id proof
                Dim dtid As DataTable
                ' ID proofs are fetched for the patient id as it stands now, which can be empty
                ' for a new registration.
                dtid = _registrationBLL.GetIDproofpat(txtPatientID.Value)
                'if patient id proof count >0 then binding the entered card
                Dim dt1 As DataTable
                dt1 = New DataTable()
                Dim objsettingsBLL As New SettingsBLL
                Dim objHospSett As New HospitalSettingsDto
                objHospSett = objsettingsBLL.GetHospitalSettings()
                Dim I As Integer
                Dim slno As Integer
                slno = 1
                I = 0
                dt1.Columns.Add("Slno")
                dt1.Columns.Add("cardID")
                dt1.Columns.Add("cardType")
                dt1.Columns.Add("cardTypecode")
                dt1.Columns.Add("fileName")
                dt1.Columns.Add("filePath")
                dt1.Columns.Add("Edit")
                Dim dr1 As DataRow

                dt1.Clear()
                Dim PatientFile As String = ""
                ' A missing PatientFileFolder setting falls back to "PatientDocs/", an empty one
                ' gives "", and any other value gets "/" appended. Each card's path is then built
                ' from the web image path, this folder, the patient id, "IDCards" and the file
                ' name.
                PatientFile = System.Configuration.ConfigurationManager.AppSettings("PatientFileFolder")
                If IsNothing(PatientFile) Then
                    PatientFile = "PatientDocs/"
                ElseIf String.IsNullOrEmpty(PatientFile) Then
                    PatientFile = ""
                Else
                    PatientFile = PatientFile & "/"
                End If
                ' Card rows are numbered from 1 in the order the query returns them.
                For I = 0 To dtid.Rows.Count - 1
                    dr1 = dt1.NewRow()
                    dr1("Slno") = slno
                    dr1("cardID") = dtid.Rows(I).Item("PTC_IDNUMBER").ToString
                    dr1("cardType") = dtid.Rows(I).Item("CARDTYPE").ToString
                    dr1("cardTypecode") = dtid.Rows(I).Item("ID_CODE").ToString
                    dr1("filePath") = objHospSett.WebImagePath + "/" + PatientFile + "/" + txtPatientID.Value + "/IDCards/" + dtid.Rows(I).Item("PTC_FILENAME").ToString
                    dr1("fileName") = dtid.Rows(I).Item("PTC_FILENAME").ToString
                    dr1("Edit") = ""
                    dt1.Rows.Add(dr1)
                    slno = slno + 1
                Next
                rptdocuments.DataSource = dt1
                rptdocuments.DataBind()
                Dim i1 As Integer
                ' The last control of a bound repeater is its footer item, and Controls(0) is the
                ' footer content holding the new-card inputs. This needs the repeater to render a
                ' footer.
                Dim btObj As Control = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)
                ' Builds a comma list of quoted card-type codes for GetIDproofmaster, starting
                ' from a quoted blank so the list is never empty. Codes A and B give ' ','A','B'.
                Dim idcardquery As String = "' '"
                With rptdocuments
                    ' The table is cleared after binding. The codes are read back from the
                    ' rendered repeater items, not from the table.
                    dt1.Clear()
                    'Get patient id proof 
                    For i1 = 0 To rptdocuments.Items.Count - 1
                        idcardquery = idcardquery & "," & "'" & CType(.Items(i1).FindControl("hidcardTypecode"), HtmlInputHidden).Value & "'"
                    Next i1
                End With
                'Get ID Proof Master
                Dim dtpatientid As DataTable = _registrationBLL.GetIDproofmaster(idcardquery, "")

                CType(btObj.FindControl("dropID"), HtmlSelect).DataSource = dtpatientid
                ' Relies on column order: column 1 supplies the display text and column 0 the
                ' value.
                CType(btObj.FindControl("dropID"), HtmlSelect).DataTextField = dtpatientid.Columns(1).ToString
                CType(btObj.FindControl("dropID"), HtmlSelect).DataValueField = dtpatientid.Columns(0).ToString
                CType(btObj.FindControl("dropID"), HtmlSelect).DataBind()
                ' Serial shown for the next card, one past the listed cards. With two cards it
                ' shows 3.
                CType(btObj.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
                btObj = Nothing

                ' From visitregsearch the patient number is searched on the server straight away.
                If Request("from") = "visitregsearch" Then
                    hfPatientID.Value = Request("ptno")
                    txtPatientID.Value = Request("ptno")
                    txtPatientID.Focus()
                    btPatientSearch_ServerClick(sender, e)

                End If

                FillRepeaterProc("")
                ''-----------To load patient details from appointment--------------
                If Request("Bkslno") = "" And Request("From") = "Appointment" And Request("DoCode") <> "" Then
                    ' Appointment with a doctor but no booking serial: time or token is taken as
                    ' above, then the doctor, serial, standby flag and, in token mode only, the
                    ' session code.
                    If hdntimeortoken.Value = "T" Then
                        If Request("Time") <> "undefined" And Request("Time") <> "" Then
                            hdntime.Value = Convert.ToDateTime(Request("Time")).ToString("HH:mm:ss")
                        Else
                            hdntime.Value = ""
                        End If
                        If hdntime.Value <> "" Then
                            ' Today's date in dd/MM/yyyy followed by the time in 12-hour form.
                            ' "14:05" gives today's date then "02:05:00 PM", with the AM/PM text
                            ' from the current culture.
                            hdnapptime.Value = System.DateTime.Now.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + " " + Convert.ToDateTime(Request("Time")).ToString("hh:mm:ss tt")
                        End If
                    Else
                        If Request("Token") <> "undefined" And Request("Token") <> "" Then
                            hdntoken.Value = Request("Token")
                        Else
                            hdntoken.Value = ""
                        End If
                    End If
                    hfDoCode.Value = Request("DoCode")
                    hfSerialNo.Value = Request("sSerialNo")
                    hfStandby.Value = Request("StandBy")
                    If hdntimeortoken.Value <> "T" Then
                        hfSessionCode.Value = Request("Session")
                    End If
                    LoadDoctorDetails(Request("DoCode"))
                    btDoctor_ServerClick(sender, e)
                    If Request("Type") <> "undefined" And Request("Type") <> "" Then

                        _genfun.RunScript(Me, "$('#RptRegistration_imgAdd').click();", True)

                    End If
                End If

                ' The mandatory-field list depends on the mode decided above and is loaded before
                ' Reset_Control.
                If hfmenu.Value = "R" Then
                    dtMandatory = _registrationBLL.GetMandatoryFieldList("OP NEW REGISTRATION")
                Else
                    dtMandatory = _registrationBLL.GetMandatoryFieldList("OP VISIT")
                End If
                Reset_Control(UpdatePanel2)
                Dim chkemergencyVisitFr As Boolean = False
                ' Only "Y", after trimming, ticks Emergency and runs its change handler.
                If Not IsNothing(Request("EmergencyVisit")) AndAlso Request("EmergencyVisit").ToString.Trim = "Y" Then
                    chkemergencyVisitFr = True
                End If
                If chkemergencyVisitFr = True Then
                    chkEmergency.Checked = True
                    chkEmergency_CheckedChanged(sender, e)

                End If

            Else
                ' Postback branch: client setup is registered again, without the missing-parameter
                ' message.
                _genfun.RunScript(Me, "Tabsetting();SetToken();ShowMandatory('" & HttpUtility.JavaScriptStringEncode(hfmenu.Value) & "');SetDateFormat(); maskedit();", True)

            End If
            ' Rights are loaded on every request, postbacks included.
            LoadRights()
            If Not IsPostBack Then
                BindChartFor()
            End If
            Dim strsearchoption As String = ""
            ' Hotkey hint text depends on token or time mode and on the screen mode. In token
            ' mode, visit mode and with editing allowed, it reads "F8 > Patient Editing ,F6 >
            ' Patient Search , F2 > Priority Token , F3 > Discharge Details".
            If hdntimeortoken.Value <> "T" Then
                If Request("From") = "Appointment" Or Request("From") = "Appm" Then
                    _genfun.RunScript(Me, "$('#srchregbtn').hide();", True)
                Else
                    strsearchoption = "F6 > Patient Search , F2 > Priority Token"

                    _genfun.RunScript(Me, "$('#srchregbtn').show();", True)
                End If
                If hfmenu.Value = "V" Then
                    strsearchoption &= " , F3 > Discharge Details"
                End If
                ' With editing allowed, the priority-token label is visible only in registration
                ' mode.
                If hidPatientEditing.Value = "Y" Then
                    lblmsgsearch.InnerText = "F8 > Patient Editing " & If(strsearchoption <> "", "," & strsearchoption, "")
                    _genfun.RunScript(Me, "$('#pateditbtn').show();", True)
                    If hfmenu.Value = "R" Then
                        _genfun.RunScript(Me, "$('#lblprioritytokn').css('visibility','visible'); ", True)
                        lblprioritytokn.InnerText = "F2 > Priority Token"
                    Else
                        _genfun.RunScript(Me, "$('#lblprioritytokn').css('visibility','hidden'); ", True)
                        lblprioritytokn.InnerText = ""
                    End If
                Else
                    lblmsgsearch.InnerText = strsearchoption

                    _genfun.RunScript(Me, "$('#pateditbtn').hide();", True)
                End If
            Else
                ' Time mode uses the shorter search hint without the priority token.
                If Request("From") = "Appointment" Or Request("From") = "Appm" Then
                    _genfun.RunScript(Me, "$('#srchregbtn').hide();", True)
                Else
                    strsearchoption = "F6 > Patient Searching"

                    _genfun.RunScript(Me, "$('#srchregbtn').show();", True)
                End If
                If hfmenu.Value = "V" Then
                    strsearchoption &= " , F3 > Discharge Details"
                End If
                If hidPatientEditing.Value = "Y" Then
                    lblmsgsearch.InnerText = "F8 > Patient Editing " & If(strsearchoption <> "", "," & strsearchoption, "")
                    _genfun.RunScript(Me, "$('#pateditbtn').show();", True)
                Else
                    lblmsgsearch.InnerText = strsearchoption
                    _genfun.RunScript(Me, "$('#pateditbtn').hide();", True)
                End If

            End If
            ' Read on every request. The photo-capture button is shown only when OPC_SHOWIMAGE is
            ' "Y" and the mode is "V".
            Dim patienttype As DataTable = New RegistrationBLL().GetPatientRegistrationDetails
            If patienttype.Rows.Count > 0 Then
                hdnautodob.Value = patienttype.Rows(0).Item("DOB_AUTOCAL").ToString()
                hdncomplsryvisit.Value = patienttype.Rows(0).Item("OPC_REGVISIT").ToString()

                If patienttype.Rows(0).Item("OPC_SHOWIMAGE").ToString = "Y" And hfmenu.Value = "V" Then
                    _genfun.RunScript(Me, " $('#btnPhotoCapture').css({ display: 'inline-block'  });", True)
                Else
                    _genfun.RunScript(Me, " $('#btnPhotoCapture').css({ display: 'none'  });", True)
                End If

            End If


            Dim discountdt As New DataTable
            ' Discount limit for the selected patient type. An empty DISC_LIMIT becomes 0, and the
            ' value is rounded to the hospital decimal count before it is shown and stored.
            discountdt = _registrationBLL.CheckPatientFee(cmbPatientType.SelectedValue)
            If discountdt.Rows.Count > 0 Then
                lbldisclimit.InnerHtml = Math.Round(Convert.ToDecimal(IIf(discountdt.Rows(0).Item("DISC_LIMIT").ToString <> "", discountdt.Rows(0).Item("DISC_LIMIT").ToString, 0)), CInt(Convert.ToInt16(decimalCount))).ToString
                hiddisclimit.Value = Math.Round(Convert.ToDecimal(IIf(discountdt.Rows(0).Item("DISC_LIMIT").ToString <> "", discountdt.Rows(0).Item("DISC_LIMIT").ToString, 0)), CInt(Convert.ToInt16(decimalCount))).ToString
            End If

            ' The cross-consultation doctor list covers the last hidconsldays days, with an empty
            ' value meaning 0. The first doctor is preselected when any exist. Otherwise the combo
            ' is cleared and disabled.
            If chkcrosscnsltn.Checked = True And chkcrosscnsltn.Visible = True Then
                Dim dtxrefdoc As DataTable = _registrationBLL.Getcrossdoctorlist(txtPatientID.Value, Now.AddDays(-(Convert.ToInt32(IIf(hidconsldays.Value <> "", hidconsldays.Value, 0)))), Now)
                cmbrefdoctor.DataSource = dtxrefdoc
                cmbrefdoctor.DataTextField = dtxrefdoc.Columns("DOC_NAME").ToString()
                cmbrefdoctor.DataValueField = dtxrefdoc.Columns("val").ToString()
                cmbrefdoctor.DataBind()
                If dtxrefdoc.Rows.Count > 0 Then cmbrefdoctor.SelectedIndex = 0
                RunScript("$('#cmbrefdoctor').removeAttr('disabled');", True)
            Else
                cmbrefdoctor.Value = ""
                RunScript("$('#cmbrefdoctor').attr('disabled','disabled');", True)
            End If

            Dim objAppsettingsBLL As New AppsettingsBLL()
            ' When file types are configured, they are shown, stored upper-case in view state, and
            ' given to the upload box's accept attribute with spaces removed and a dot inserted
            ' after each comma.
            Dim allfiletype As String = objAppsettingsBLL.GetDocumentFileTypes()
            If allfiletype.Trim <> "" Then
                lblAllowedTypes.Text = "Allowed File Types are <b>" & allfiletype & "</b>"
                ViewState("sFileTypes") = allfiletype.ToUpper
                fileup.Attributes.Add("accept", ViewState("sFileTypes").Replace(" ", "").Replace(",", ",."))
            End If

            ' Client totals and decimal formatting are registered on every request.
            _genfun.RunScript(Me, "calculate();", False)


            _genfun.RunScript(Me, "converttodaecimalfull();", False)
            ' Registration mode keeps the referring-doctor combo disabled and hides the search and
            ' edit hints. Other modes show them.
            If hfmenu.Value = "R" Then
                _genfun.RunScript(Me, " $('#cmbrefdoctor').attr('disabled', 'disabled');", True)
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','hidden'); $('#pateditbtn').css('visibility','hidden'); $('#lblmsgsearch').css('visibility','hidden'); ", True)
            Else
                _genfun.RunScript(Me, " $('#srchregbtn').css('visibility','visible'); $('#pateditbtn').css('visibility','visible'); $('#lblmsgsearch').css('visibility','visible');", True)

            End If
            ' Multipart encoding is needed for the file upload box to post file contents.
            Page.Form.Attributes.Add("enctype", "multipart/form-data")
            EditconstnRights()
            ' Service loading is disabled on both client and server outside visit mode.
            If hfmenu.Value <> "V" Then
                _genfun.RunScript(Me, " $('#btnServiceLoad').attr('disabled', 'disabled');", True)
                btnServiceLoad.Disabled = True
            End If
            DisableOnEditing("")
            ' IPBE preselects the newborn salutation configured for this hospital and keeps Cancel
            ' disabled.
            If Request("Module") = "IPBE" Then
                Dim dtBabydetaisl As New DataTable
                Dim objIpAdmBLL As New IPAdmissionBLL

                dtBabydetaisl = objIpAdmBLL.GetBabySalutation(Session("HoCode").ToString)

                If dtBabydetaisl.Rows.Count > 0 Then
                    cmbtitle.SelectedValue = dtBabydetaisl.Rows(0).Item("IPC_NEWBORN_SACODE")
                End If
                btnCancel.Disabled = True
                _genfun.RunScript(Me, "$('#btnCancel').attr('disabled','disabled');", True)
            End If
            ' dtMandatory is a page field and the page object is rebuilt on each request, so the
            ' list is loaded again here for postbacks as well.
            If hfmenu.Value = "R" Then
                dtMandatory = _registrationBLL.GetMandatoryFieldList("OP NEW REGISTRATION")
            Else
                dtMandatory = _registrationBLL.GetMandatoryFieldList("OP VISIT")
            End If
            ' Visit edits keep the patient id locked on both server and client.
            If Request("from") = "OPVisitEntrySearch" Then
                txtPatientID.Disabled = True
                RunScript("$('#txtPatientID').attr('disabled','disabled');", True)
            End If


        Catch ex As Exception
            ' Logs the method name, message and raw URL. The exception is not rethrown, so the
            ' page renders with whatever was set before the failure.
            _genfun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

End Class
