Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    ''' <summary>
    ''' Builds the page body into the container passed in, adding children in document order.
    ''' Literal HTML fragments open and close table, row and cell tags around the controls, so a
    ''' control's position in the markup depends only on which literal comes before it. Each builder
    ''' also sets its page member, so after this call those members are filled and HandOnControls
    ''' can copy them on.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' The first cell holds the patient ID box, its search and edit buttons and the long run of
        ' hidden fields that follows; moving any of these calls after the next "</td><td>" literal
        ' moves that control into the next cell.
        parser.AddParsedSubObject(New LiteralControl("<table><tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtPatientID())
        parser.AddParsedSubObject(Me.__BuildControlsrchregbtn())
        parser.AddParsedSubObject(Me.__BuildControlpateditbtn())
        parser.AddParsedSubObject(Me.__BuildControlhdupdfrom())
        parser.AddParsedSubObject(Me.__BuildControlhdPunslno())
        parser.AddParsedSubObject(Me.__BuildControlhidmemslno())
        parser.AddParsedSubObject(Me.__BuildControlhidoutlet())
        parser.AddParsedSubObject(Me.__BuildControlhidpkcode())
        parser.AddParsedSubObject(Me.__BuildControlpkdate())
        parser.AddParsedSubObject(Me.__BuildControlhidportaltab())
        parser.AddParsedSubObject(Me.__BuildControlhdnbkslno())
        parser.AddParsedSubObject(Me.__BuildControlhdntime())
        parser.AddParsedSubObject(Me.__BuildControlhdntoken())
        parser.AddParsedSubObject(Me.__BuildControlhdnapptime())
        parser.AddParsedSubObject(Me.__BuildControlhdnautodob())
        parser.AddParsedSubObject(Me.__BuildControlhdntabid())
        parser.AddParsedSubObject(Me.__BuildControlhdnvisitcount())
        parser.AddParsedSubObject(Me.__BuildControlhdnisseparate())
        parser.AddParsedSubObject(Me.__BuildControlhdncomplsryvisit())
        parser.AddParsedSubObject(Me.__BuildControlhidnoninsureddisclimit())
        parser.AddParsedSubObject(Me.__BuildControlhidinsureddisclimit())
        parser.AddParsedSubObject(Me.__BuildControlhidschemedislimit())
        parser.AddParsedSubObject(Me.__BuildControlhdnopccashcollect())
        parser.AddParsedSubObject(Me.__BuildControlhdncashcollpage())
        parser.AddParsedSubObject(Me.__BuildControlhdntimeortoken())
        parser.AddParsedSubObject(Me.__BuildControlhdnvsreqslno())
        parser.AddParsedSubObject(Me.__BuildControlhidRegTaxAmount())
        parser.AddParsedSubObject(Me.__BuildControlhidMlcTaxAmount())
        parser.AddParsedSubObject(Me.__BuildControlhidEIDsessionid())
        parser.AddParsedSubObject(Me.__BuildControlhidEIDpath())
        parser.AddParsedSubObject(Me.__BuildControlhidEIDAimgpath())
        parser.AddParsedSubObject(Me.__BuildControlhiduae())
        parser.AddParsedSubObject(Me.__BuildControlhdnoucode())
        parser.AddParsedSubObject(Me.__BuildControlhidPatientIDOPB())
        parser.AddParsedSubObject(Me.__BuildControlhidNewChildptno())
        parser.AddParsedSubObject(Me.__BuildControlhidChildPatientAge())
        parser.AddParsedSubObject(Me.__BuildControlhidUploadpath())
        parser.AddParsedSubObject(Me.__BuildControlhidOnlineValidation())
        parser.AddParsedSubObject(Me.__BuildControlhidSelToken())
        parser.AddParsedSubObject(Me.__BuildControltxtMemberIdFormat())
        parser.AddParsedSubObject(Me.__BuildControltxtMemberIdFormatTop())
        parser.AddParsedSubObject(Me.__BuildControlbtnTokenSelection())
        parser.AddParsedSubObject(Me.__BuildControlhdnAttchFrom())
        parser.AddParsedSubObject(Me.__BuildControlhdnAttachSlno())
        parser.AddParsedSubObject(Me.__BuildControlhdnServerpath())
        parser.AddParsedSubObject(Me.__BuildControlhdnSourse())
        parser.AddParsedSubObject(Me.__BuildControlhdnFileName())
        parser.AddParsedSubObject(Me.__BuildControlhdnSourseIDCard())
        parser.AddParsedSubObject(Me.__BuildControlhdnFileNameIDCard())
        ' Closes the first cell and opens the second, which holds only the registration date
        ' caption, its input and hdnRenRegdate.
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControllblRegDate())
        parser.AddParsedSubObject(Me.__BuildControltxtRegDate())
        parser.AddParsedSubObject(Me.__BuildControlhdnRenRegdate())
        ' Third header cell: date, visit number, bill number and the patient and payment type
        ' controls, all in one cell.
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControllblDate())
        parser.AddParsedSubObject(Me.__BuildControltxtDate())
        parser.AddParsedSubObject(Me.__BuildControllblVisit())
        parser.AddParsedSubObject(Me.__BuildControltxtVisitNo())
        parser.AddParsedSubObject(Me.__BuildControllblbillno())
        parser.AddParsedSubObject(Me.__BuildControltxtBillNo())
        parser.AddParsedSubObject(Me.__BuildControlcmbPatientType())
        parser.AddParsedSubObject(Me.__BuildControlcmbPaymentType())
        ' Closes the header table; Divmrd through hdncreditlimit are added with no table markup
        ' around them, so they render between the two tables.
        parser.AddParsedSubObject(New LiteralControl("</td></tr></table>"))
        parser.AddParsedSubObject(Me.__BuildControlDivmrd())
        parser.AddParsedSubObject(Me.__BuildControlcrosscnltnDIV())
        parser.AddParsedSubObject(Me.__BuildControllblcancel())
        parser.AddParsedSubObject(Me.__BuildControllblcreditlimit())
        parser.AddParsedSubObject(Me.__BuildControlhdncreditlimit())
        ' Name table: the title and each name part get their own cell, with hdnFirstName sharing
        ' the first-name cell.
        parser.AddParsedSubObject(New LiteralControl("<table><tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControlcmbtitle())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtFirstName())
        parser.AddParsedSubObject(Me.__BuildControlhdnFirstName())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtMidname())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtSurname())
        parser.AddParsedSubObject(New LiteralControl("</td></tr>"))
        ' __BuildControl__control4 is added between a closed "</tr>" and the next "<tr>", so
        ' whatever it renders lands between rows of the name table.
        parser.AddParsedSubObject(Me.__BuildControl__control4())
        parser.AddParsedSubObject(New LiteralControl("<tr>"))
        ' tdCheck is added right after "<tr>" with no "<td>" of its own, so it stands as the row's
        ' first cell; the address fields then fill the next two cells.
        parser.AddParsedSubObject(Me.__BuildControltdCheck())
        parser.AddParsedSubObject(New LiteralControl("<td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtAddress1())
        parser.AddParsedSubObject(Me.__BuildControlhdnAddress1())
        parser.AddParsedSubObject(Me.__BuildControltxtAddress2())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtAddress3())
        parser.AddParsedSubObject(Me.__BuildControllblpobox())
        parser.AddParsedSubObject(Me.__BuildControltxtAddress4())
        parser.AddParsedSubObject(New LiteralControl("</td></tr>"))
        ' trCity, trRegion and trTaluk are added between rows, after "</tr>" and before the next
        ' "<tr>", so each contributes whole rows at this point of the table.
        parser.AddParsedSubObject(Me.__BuildControltrCity())
        parser.AddParsedSubObject(Me.__BuildControltrRegion())
        parser.AddParsedSubObject(Me.__BuildControltrTaluk())
        parser.AddParsedSubObject(New LiteralControl("<tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControllblState())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtState())
        parser.AddParsedSubObject(Me.__BuildControlhidState())
        ' After the state caption cell, one cell holds a long run of controls, from cmbCOR through
        ' registrationlablId; they flow one after another inside that cell.
        parser.AddParsedSubObject(Me.__BuildControlcmbCOR())
        parser.AddParsedSubObject(Me.__BuildControltxtMobile())
        parser.AddParsedSubObject(Me.__BuildControlhdnMobileNoFormat())
        parser.AddParsedSubObject(Me.__BuildControltxtNationality())
        parser.AddParsedSubObject(Me.__BuildControlhidNationality())
        parser.AddParsedSubObject(Me.__BuildControllblEmirates())
        parser.AddParsedSubObject(Me.__BuildControlhdnNationalIdFormat())
        parser.AddParsedSubObject(Me.__BuildControltxtEmiratesID())
        parser.AddParsedSubObject(Me.__BuildControltxtRefhospital())
        parser.AddParsedSubObject(Me.__BuildControlhdnrefhocode())
        parser.AddParsedSubObject(Me.__BuildControlhdnrefhoname())
        parser.AddParsedSubObject(Me.__BuildControltxtrefdoctor())
        parser.AddParsedSubObject(Me.__BuildControlhdnrefdocode())
        parser.AddParsedSubObject(Me.__BuildControlhdnRefDocName())
        parser.AddParsedSubObject(Me.__BuildControlregistrationlablId())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        ' Next cell: renewal amount, row count, registration discount and the service and MLC
        ' controls; the last cell of the row holds the MLC type, MLC amount and the three priority
        ' radio buttons.
        parser.AddParsedSubObject(Me.__BuildControltxtRegRenewalAmt())
        parser.AddParsedSubObject(Me.__BuildControlhdgrowscount())
        parser.AddParsedSubObject(Me.__BuildControltxtregdisc())
        parser.AddParsedSubObject(Me.__BuildControlhiddispreg())
        parser.AddParsedSubObject(Me.__BuildControltxtservice())
        parser.AddParsedSubObject(Me.__BuildControlchkMLCForPatient())
        parser.AddParsedSubObject(Me.__BuildControlhidMlcType())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtMlcType())
        parser.AddParsedSubObject(Me.__BuildControltxtMLCAmount())
        parser.AddParsedSubObject(Me.__BuildControlradVVIP())
        parser.AddParsedSubObject(Me.__BuildControlradVIP())
        parser.AddParsedSubObject(Me.__BuildControlradnone())
        parser.AddParsedSubObject(New LiteralControl("</td></tr>"))
        ' TaxReq is added between "</tr>" and "<tr>", so it contributes a row of its own between
        ' the priority row and the emergency row.
        parser.AddParsedSubObject(Me.__BuildControlTaxReq())
        parser.AddParsedSubObject(New LiteralControl("<tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControlchkEmergency())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControlimgPhoto())
        ' The literal opens a cell spanning six columns and a nested totals table inside it, so
        ' the gross, discount and net labels each get a cell of that nested table's first row.
        parser.AddParsedSubObject(New LiteralControl("</td><td colspan=""6""><table><tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControllblgrossAmt())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControllbldisAmt())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControllblnetAmt())
        parser.AddParsedSubObject(New LiteralControl("</td>"))
        ' Worked order: after "</td>", divtotaltax renders its own td with the Tax caption,
        ' divtotaltaxtd renders the tax value td, and the "<td>" literal then opens the payable
        ' cell, giving the nested row gross, discount, net, Tax caption, tax value, payable.
        parser.AddParsedSubObject(Me.__BuildControldivtotaltax())
        parser.AddParsedSubObject(Me.__BuildControldivtotaltaxtd())
        parser.AddParsedSubObject(New LiteralControl("<td>"))
        parser.AddParsedSubObject(Me.__BuildControllblTotPayable())
        parser.AddParsedSubObject(Me.__BuildControlhidTotPayable())
        parser.AddParsedSubObject(New LiteralControl("</td></tr>"))
        ' totrefund and Tr2 are table rows, so they go after "</tr>" and before "</table>" as the
        ' second and third rows of the nested totals table, the hidden refund row first.
        parser.AddParsedSubObject(Me.__BuildControltotrefund())
        parser.AddParsedSubObject(Me.__BuildControlTr2())
        parser.AddParsedSubObject(New LiteralControl("</table>"))
        ' hdnreason and hdnauthcode come after the nested table closes but before the outer cell
        ' closes, so they sit inside the colspan="6" cell.
        parser.AddParsedSubObject(Me.__BuildControlhdnreason())
        parser.AddParsedSubObject(Me.__BuildControlhdnauthcode())
        ' Closes the outer cell and row and starts a row in which each checkbox and contact field
        ' gets its own cell; the scheme cell also carries its four hidden inputs.
        parser.AddParsedSubObject(New LiteralControl("</td></tr><tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControlchkInsurance())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControlchkMLC())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControllblresno())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtHomePhone())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControlchkNAEmail())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtEmail())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtFax())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtschemval())
        parser.AddParsedSubObject(Me.__BuildControlhdnschemecode())
        parser.AddParsedSubObject(Me.__BuildControlhdnschemeChanged())
        parser.AddParsedSubObject(Me.__BuildControlhdnValidatemaxlimit())
        parser.AddParsedSubObject(Me.__BuildControlhdnValidityDays())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtSourceInfo())
        parser.AddParsedSubObject(Me.__BuildControlhidSourceInfo())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtAgent())
        parser.AddParsedSubObject(Me.__BuildControlhidAgent())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControlchkStaff())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtStaff())
        parser.AddParsedSubObject(Me.__BuildControlhidStaff())
        parser.AddParsedSubObject(New LiteralControl("</td><td>"))
        parser.AddParsedSubObject(Me.__BuildControlcmbrefdoctor())
        parser.AddParsedSubObject(New LiteralControl("</td></tr>"))
        ' notUAE1 and notUAE2 are added between rows, so each contributes rows of the main table
        ' before the remarks row.
        parser.AddParsedSubObject(Me.__BuildControlnotUAE1())
        parser.AddParsedSubObject(Me.__BuildControlnotUAE2())
        parser.AddParsedSubObject(New LiteralControl("<tr><td>"))
        parser.AddParsedSubObject(Me.__BuildControltxtRemarks())
        ' Closes the main table. Everything from hfmhcode to btnCloseImgUpload is added with no
        ' literal markup between controls, so they render one after another directly in the
        ' container; their order here is their order in the page.
        parser.AddParsedSubObject(New LiteralControl("</td></tr></table>"))
        ' The hf and hid fields below carry per-request values between client and server; each
        ' builder only creates the control and sets its member, so their relative order affects
        ' markup order and nothing else here.
        parser.AddParsedSubObject(Me.__BuildControlhfmhcode())
        parser.AddParsedSubObject(Me.__BuildControlhfoucode())
        parser.AddParsedSubObject(Me.__BuildControlhfDoCode())
        parser.AddParsedSubObject(Me.__BuildControlhfDPshortcode())
        parser.AddParsedSubObject(Me.__BuildControlhfDoCname())
        parser.AddParsedSubObject(Me.__BuildControlhfopdcCode())
        parser.AddParsedSubObject(Me.__BuildControlhidHmspath())
        parser.AddParsedSubObject(Me.__BuildControlhfDocDate())
        parser.AddParsedSubObject(Me.__BuildControlhfSessionCode())
        parser.AddParsedSubObject(Me.__BuildControlhfSerialNo())
        parser.AddParsedSubObject(Me.__BuildControlhfStandby())
        parser.AddParsedSubObject(Me.__BuildControlhfConsultFee())
        parser.AddParsedSubObject(Me.__BuildControlhfuserCode())
        parser.AddParsedSubObject(Me.__BuildControlhidSearchValues())
        parser.AddParsedSubObject(Me.__BuildControlhfBLCode())
        parser.AddParsedSubObject(Me.__BuildControlhdnarcancel())
        parser.AddParsedSubObject(Me.__BuildControlhdDayCloseStatus())
        parser.AddParsedSubObject(Me.__BuildControlhfPatientID())
        parser.AddParsedSubObject(Me.__BuildControlhfregpdcode())
        parser.AddParsedSubObject(Me.__BuildControlhfconpdcode())
        parser.AddParsedSubObject(Me.__BuildControlhfrenpdcode())
        parser.AddParsedSubObject(Me.__BuildControlhfadvpdcode())
        parser.AddParsedSubObject(Me.__BuildControlhfmlcpdcode())
        parser.AddParsedSubObject(Me.__BuildControlhfsplpdcode())
        parser.AddParsedSubObject(Me.__BuildControlhidDacode())
        parser.AddParsedSubObject(Me.__BuildControlhidDccode())
        parser.AddParsedSubObject(Me.__BuildControlhdnrpcslno())
        parser.AddParsedSubObject(Me.__BuildControlhfmenu())
        parser.AddParsedSubObject(Me.__BuildControlhfIsInsurance())
        parser.AddParsedSubObject(Me.__BuildControlhidregfee())
        parser.AddParsedSubObject(Me.__BuildControlhfvisitno())
        parser.AddParsedSubObject(Me.__BuildControlhfpagename())
        parser.AddParsedSubObject(Me.__BuildControlhfpendingvisitdocode())
        parser.AddParsedSubObject(Me.__BuildControlhfpendingvisitdoname())
        parser.AddParsedSubObject(Me.__BuildControlhfInsuranceNo())
        parser.AddParsedSubObject(Me.__BuildControlhfschemes())
        parser.AddParsedSubObject(Me.__BuildControlhfconfirm())
        parser.AddParsedSubObject(Me.__BuildControlhfblockstatus())
        parser.AddParsedSubObject(Me.__BuildControlhidconsfeeright())
        parser.AddParsedSubObject(Me.__BuildControlhidconsldays())
        parser.AddParsedSubObject(Me.__BuildControlhdnvisitslno())
        parser.AddParsedSubObject(Me.__BuildControlhdnvisitslnouniq())
        parser.AddParsedSubObject(Me.__BuildControlhdIsdoctor())
        parser.AddParsedSubObject(Me.__BuildControlhdnptcent())
        parser.AddParsedSubObject(Me.__BuildControlhdIsBarcodePrint())
        parser.AddParsedSubObject(Me.__BuildControlhdCardPrint())
        parser.AddParsedSubObject(Me.__BuildControlhidregdacode())
        parser.AddParsedSubObject(Me.__BuildControlhidCitizenAge())
        parser.AddParsedSubObject(Me.__BuildControlhidVisitalertYear())
        parser.AddParsedSubObject(Me.__BuildControlhidforeignsccode())
        parser.AddParsedSubObject(Me.__BuildControlhidopdocvisit())
        parser.AddParsedSubObject(Me.__BuildControlhidinspaymode())
        parser.AddParsedSubObject(Me.__BuildControlhidactfeedslno())
        parser.AddParsedSubObject(Me.__BuildControlhidsencitizen_ptcode())
        parser.AddParsedSubObject(Me.__BuildControlhidregdccode())
        parser.AddParsedSubObject(Me.__BuildControlhidVrqSlNo())
        parser.AddParsedSubObject(Me.__BuildControlhidonlvld())
        parser.AddParsedSubObject(Me.__BuildControlhidCash())
        parser.AddParsedSubObject(Me.__BuildControlhidCredit())
        parser.AddParsedSubObject(Me.__BuildControlhidPatientRecord())
        parser.AddParsedSubObject(Me.__BuildControlhidtopup())
        parser.AddParsedSubObject(Me.__BuildControlhidMinPatDOB())
        parser.AddParsedSubObject(Me.__BuildControlhidpatinfofromcardreader())
        parser.AddParsedSubObject(Me.__BuildControlhdnBlockVisitLeave())
        parser.AddParsedSubObject(Me.__BuildControlhidonlvldtop())
        parser.AddParsedSubObject(Me.__BuildControlbtDoctor())
        parser.AddParsedSubObject(Me.__BuildControlbtEIDAimg())
        parser.AddParsedSubObject(Me.__BuildControlbtSession())
        parser.AddParsedSubObject(Me.__BuildControlhdnedit())
        parser.AddParsedSubObject(Me.__BuildControlhdnpatientdupli())
        parser.AddParsedSubObject(Me.__BuildControlhidMessage())
        parser.AddParsedSubObject(Me.__BuildControlhidPatientEditing())
        parser.AddParsedSubObject(Me.__BuildControlhidTaxchange())
        parser.AddParsedSubObject(Me.__BuildControlbtnschemecunslt())
        parser.AddParsedSubObject(Me.__BuildControlbtnPatientType())
        parser.AddParsedSubObject(Me.__BuildControlbtAttachDoc())
        parser.AddParsedSubObject(Me.__BuildControlhidShowKioskReg())
        parser.AddParsedSubObject(Me.__BuildControlhdnSplFeeBasedConsFee())
        parser.AddParsedSubObject(Me.__BuildControlhdnManualRefDr())
        parser.AddParsedSubObject(Me.__BuildControlhdnInsDeptpaymode())
        parser.AddParsedSubObject(Me.__BuildControluserdislimitLBL())
        parser.AddParsedSubObject(Me.__BuildControllblprioritytokn())
        parser.AddParsedSubObject(Me.__BuildControllblmsgsearch())
        ' RptRegistration and the other repeaters in this run get their item controls later, when
        ' items are created or bound; HandOnControls hooks their item events so those controls are
        ' handed on too.
        parser.AddParsedSubObject(Me.__BuildControlRptRegistration())
        parser.AddParsedSubObject(Me.__BuildControlLabel2())
        parser.AddParsedSubObject(Me.__BuildControllbldisclimit())
        parser.AddParsedSubObject(Me.__BuildControlLabel3())
        parser.AddParsedSubObject(Me.__BuildControlhiddisclimit())
        parser.AddParsedSubObject(Me.__BuildControltab_1_contents())
        parser.AddParsedSubObject(Me.__BuildControltab_2_contents())
        parser.AddParsedSubObject(Me.__BuildControlbtnInsurence())
        parser.AddParsedSubObject(Me.__BuildControlbtnAddInsu())
        parser.AddParsedSubObject(Me.__BuildControldivDIsplay())
        parser.AddParsedSubObject(Me.__BuildControlbtnLoadInsTemp())
        parser.AddParsedSubObject(Me.__BuildControlbtnBindInsurance())
        parser.AddParsedSubObject(Me.__BuildControlhidInsCode())
        parser.AddParsedSubObject(Me.__BuildControlgrdInsurance())
        parser.AddParsedSubObject(Me.__BuildControldivInsurance1())
        parser.AddParsedSubObject(Me.__BuildControldivInsurance2())
        parser.AddParsedSubObject(Me.__BuildControlhidInsurance())
        parser.AddParsedSubObject(Me.__BuildControlhidNewIns())
        parser.AddParsedSubObject(Me.__BuildControlhidActCredit())
        parser.AddParsedSubObject(Me.__BuildControlSubmit1())
        parser.AddParsedSubObject(Me.__BuildControlHidden1())
        parser.AddParsedSubObject(Me.__BuildControlbtDeletePatient())
        parser.AddParsedSubObject(Me.__BuildControlbtPatientSearch())
        parser.AddParsedSubObject(Me.__BuildControlbtReloadPatientData())
        parser.AddParsedSubObject(Me.__BuildControlbtbindinsurancegrid())
        parser.AddParsedSubObject(Me.__BuildControlcrosscnlBTN())
        parser.AddParsedSubObject(Me.__BuildControlbtSex())
        parser.AddParsedSubObject(Me.__BuildControlbtTitle())
        parser.AddParsedSubObject(Me.__BuildControlbtnPolicyDetails())
        parser.AddParsedSubObject(Me.__BuildControlbtnorgcredit())
        parser.AddParsedSubObject(Me.__BuildControlbtncreditlmit())
        parser.AddParsedSubObject(Me.__BuildControlbtnSchemeDoctor())
        parser.AddParsedSubObject(Me.__BuildControldiv4())
        parser.AddParsedSubObject(Me.__BuildControldiv5())
        parser.AddParsedSubObject(Me.__BuildControladdtopupBTN())
        parser.AddParsedSubObject(Me.__BuildControlcleartopupBTN())
        parser.AddParsedSubObject(Me.__BuildControlbtnPolicyDetailstop())
        parser.AddParsedSubObject(Me.__BuildControlhidOPMaxLimittop())
        parser.AddParsedSubObject(Me.__BuildControlhidCoPayPertop())
        parser.AddParsedSubObject(Me.__BuildControlhidCoPayProcPertop())
        parser.AddParsedSubObject(Me.__BuildControlhidCoPayPerCellingtop())
        parser.AddParsedSubObject(Me.__BuildControlhidDeductConsultPertop())
        parser.AddParsedSubObject(Me.__BuildControlhidDeductProcPertop())
        parser.AddParsedSubObject(Me.__BuildControlhidDedAmtConsulttop())
        parser.AddParsedSubObject(Me.__BuildControlhidDedAmtProctop())
        parser.AddParsedSubObject(Me.__BuildControlhidcopaypharperstop())
        parser.AddParsedSubObject(Me.__BuildControlhidSchemeCodetop())
        parser.AddParsedSubObject(Me.__BuildControlhidCoPayGrosstop())
        parser.AddParsedSubObject(Me.__BuildControlhidCOPERBASEDONtop())
        parser.AddParsedSubObject(Me.__BuildControlhidInsTypetop())
        parser.AddParsedSubObject(Me.__BuildControlhdnlastvisit())
        parser.AddParsedSubObject(Me.__BuildControlrptdocuments())
        parser.AddParsedSubObject(Me.__BuildControlchktoken())
        parser.AddParsedSubObject(Me.__BuildControllblStaffCompany())
        parser.AddParsedSubObject(Me.__BuildControltxtStaffCode())
        parser.AddParsedSubObject(Me.__BuildControlhidScCode())
        parser.AddParsedSubObject(Me.__BuildControlhidSccDesc())
        parser.AddParsedSubObject(Me.__BuildControltxtStaffAge())
        parser.AddParsedSubObject(Me.__BuildControltxtStaffName())
        parser.AddParsedSubObject(Me.__BuildControltxtStaffDoj())
        parser.AddParsedSubObject(Me.__BuildControltxtStaffDesignation())
        parser.AddParsedSubObject(Me.__BuildControltxtStaffDepartment())
        parser.AddParsedSubObject(Me.__BuildControltxtreason())
        parser.AddParsedSubObject(Me.__BuildControlDdlAuthority())
        parser.AddParsedSubObject(Me.__BuildControllblinsdate())
        parser.AddParsedSubObject(Me.__BuildControllbltime())
        parser.AddParsedSubObject(Me.__BuildControllblpatientno())
        parser.AddParsedSubObject(Me.__BuildControllbldob())
        parser.AddParsedSubObject(Me.__BuildControllblpatientname())
        parser.AddParsedSubObject(Me.__BuildControllblpolicyno())
        parser.AddParsedSubObject(Me.__BuildControllblinsurance())
        parser.AddParsedSubObject(Me.__BuildControllblpolicy())
        parser.AddParsedSubObject(Me.__BuildControllblstatus())
        parser.AddParsedSubObject(Me.__BuildControllblbeneficiaryname())
        parser.AddParsedSubObject(Me.__BuildControllblcard())
        parser.AddParsedSubObject(Me.__BuildControllblldob())
        parser.AddParsedSubObject(Me.__BuildControllblgender())
        parser.AddParsedSubObject(Me.__BuildControllbltelephone())
        parser.AddParsedSubObject(Me.__BuildControllblpolicyholder())
        parser.AddParsedSubObject(Me.__BuildControllblpolicynumber())
        parser.AddParsedSubObject(Me.__BuildControllblvalidfrom())
        parser.AddParsedSubObject(Me.__BuildControllblvalidto())
        parser.AddParsedSubObject(Me.__BuildControllbldeductible())
        parser.AddParsedSubObject(Me.__BuildControllblcopart())
        parser.AddParsedSubObject(Me.__BuildControllbllimit())
        parser.AddParsedSubObject(Me.__BuildControllblconsultation())
        parser.AddParsedSubObject(Me.__BuildControllblpharmacy())
        parser.AddParsedSubObject(Me.__BuildControlrptPatientDetails())
        parser.AddParsedSubObject(Me.__BuildControltxtaddrss1())
        parser.AddParsedSubObject(Me.__BuildControltxtaddrss2())
        parser.AddParsedSubObject(Me.__BuildControltxtaddrss3())
        parser.AddParsedSubObject(Me.__BuildControltxtaddrss4())
        parser.AddParsedSubObject(Me.__BuildControltxtptphone())
        parser.AddParsedSubObject(Me.__BuildControltxtptpin())
        parser.AddParsedSubObject(Me.__BuildControlrptLastFee())
        parser.AddParsedSubObject(Me.__BuildControltxtservic())
        parser.AddParsedSubObject(Me.__BuildControlLabel1())
        parser.AddParsedSubObject(Me.__BuildControlchkstart())
        parser.AddParsedSubObject(Me.__BuildControlbtnshow())
        parser.AddParsedSubObject(Me.__BuildControltxtPtName())
        parser.AddParsedSubObject(Me.__BuildControltxtaddr1())
        parser.AddParsedSubObject(Me.__BuildControltxtaddr2())
        parser.AddParsedSubObject(Me.__BuildControltxtaddr3())
        parser.AddParsedSubObject(Me.__BuildControltxtaddr4())
        parser.AddParsedSubObject(Me.__BuildControltxtphone())
        parser.AddParsedSubObject(Me.__BuildControltxtservpin())
        parser.AddParsedSubObject(Me.__BuildControlbtnServiceLoad())
        parser.AddParsedSubObject(Me.__BuildControlhdServicePtno())
        parser.AddParsedSubObject(Me.__BuildControlDivLinkPatient())
        parser.AddParsedSubObject(Me.__BuildControlbtnlastvisit())
        parser.AddParsedSubObject(Me.__BuildControlbtnadvncbook())
        parser.AddParsedSubObject(Me.__BuildControlbtnlnkdpatient())
        parser.AddParsedSubObject(Me.__BuildControlbtnKioskRegistration())
        parser.AddParsedSubObject(Me.__BuildControlbtnservicewise())
        parser.AddParsedSubObject(Me.__BuildControlbtnAdvanceBooking())
        parser.AddParsedSubObject(Me.__BuildControlbtnAdvance())
        parser.AddParsedSubObject(Me.__BuildControlbtlinked())
        parser.AddParsedSubObject(Me.__BuildControlbtPtAdvance())
        parser.AddParsedSubObject(Me.__BuildControlbtBindRegAdv())
        parser.AddParsedSubObject(Me.__BuildControlbtservice())
        parser.AddParsedSubObject(Me.__BuildControlbtnKioskReg())
        parser.AddParsedSubObject(Me.__BuildControlbtAmount())
        parser.AddParsedSubObject(Me.__BuildControlbtValidate())
        parser.AddParsedSubObject(Me.__BuildControlhidKioskRegNo())
        parser.AddParsedSubObject(Me.__BuildControlhidKioskSigned())
        parser.AddParsedSubObject(Me.__BuildControlhidKioskSigFileName())
        parser.AddParsedSubObject(Me.__BuildControlhidAppPatName())
        parser.AddParsedSubObject(Me.__BuildControlhidadvance())
        parser.AddParsedSubObject(Me.__BuildControlhidOrgAdvance())
        parser.AddParsedSubObject(Me.__BuildControlEIDABtn())
        parser.AddParsedSubObject(Me.__BuildControlbtDelete())
        parser.AddParsedSubObject(Me.__BuildControldivimgSearch())
        parser.AddParsedSubObject(Me.__BuildControlbtnPrint())
        parser.AddParsedSubObject(Me.__BuildControlbtnadvsav())
        parser.AddParsedSubObject(Me.__BuildControlbtnClaimPrint())
        parser.AddParsedSubObject(Me.__BuildControlbtnPatientPrint())
        parser.AddParsedSubObject(Me.__BuildControlbtnRegistration())
        parser.AddParsedSubObject(Me.__BuildControlbtnreg())
        parser.AddParsedSubObject(Me.__BuildControlbtnCancel())
        parser.AddParsedSubObject(Me.__BuildControlbtnRegClose())
        parser.AddParsedSubObject(Me.__BuildControlbtnCloseImgUpload())
        ' A separate table of charge heads follows. Each "<tr><td colspan="9">" row holds one
        ' head's amount, discount percentage, discount, net, tax head, hidden tax code and
        ' percentage, and tax.
        parser.AddParsedSubObject(New LiteralControl("<table><tr>"))
        ' __BuildControl__control388 and __BuildControl__control389 are added inside the open
        ' "<tr>" with no "<td>" literal, so they stand as that header row's cells.
        parser.AddParsedSubObject(Me.__BuildControl__control388())
        parser.AddParsedSubObject(Me.__BuildControl__control389())
        parser.AddParsedSubObject(New LiteralControl("</tr><tr><td colspan=""9"">"))
        ' Consultation row: besides the common controls it has authority and category combos plus
        ' deductible and co-pay controls, which the other heads lack.
        parser.AddParsedSubObject(Me.__BuildControlamntconsultation())
        parser.AddParsedSubObject(Me.__BuildControldisperconsultation())
        parser.AddParsedSubObject(Me.__BuildControldisconsultation())
        parser.AddParsedSubObject(Me.__BuildControlnetconsultation())
        parser.AddParsedSubObject(Me.__BuildControlTaxheadCons())
        parser.AddParsedSubObject(Me.__BuildControlhidConheadtxcode())
        parser.AddParsedSubObject(Me.__BuildControlhidConheadtxper())
        parser.AddParsedSubObject(Me.__BuildControlTaxconsultation())
        parser.AddParsedSubObject(Me.__BuildControlcmbauthconsultation())
        parser.AddParsedSubObject(Me.__BuildControlcmbcatgconsultation())
        parser.AddParsedSubObject(Me.__BuildControldeductconsultation())
        parser.AddParsedSubObject(Me.__BuildControlcopyperconsultation())
        parser.AddParsedSubObject(Me.__BuildControlcopyconsultation())
        parser.AddParsedSubObject(New LiteralControl("</td></tr><tr><td colspan=""9"">"))
        ' Advance booking row: the common controls, the authority and category combos and
        ' rpttxtrmrks, all in the same wide cell.
        parser.AddParsedSubObject(Me.__BuildControlamntadvbook())
        parser.AddParsedSubObject(Me.__BuildControldisperadvbook())
        parser.AddParsedSubObject(Me.__BuildControldisadvbook())
        parser.AddParsedSubObject(Me.__BuildControlnetadvbook())
        parser.AddParsedSubObject(Me.__BuildControlTaxheadAdv())
        parser.AddParsedSubObject(Me.__BuildControlhidAdvheadtxcode())
        parser.AddParsedSubObject(Me.__BuildControlhidAdvheadtxper())
        parser.AddParsedSubObject(Me.__BuildControlTaxadvbook())
        parser.AddParsedSubObject(Me.__BuildControlcmbauthadvbook())
        parser.AddParsedSubObject(Me.__BuildControlcmbcatgadvbook())
        parser.AddParsedSubObject(Me.__BuildControlrpttxtrmrks())
        parser.AddParsedSubObject(New LiteralControl("</td></tr><tr><td colspan=""9"">"))
        ' Special fee row and, after it, the registration row follow the same layout, with
        ' authority and category combos and no extra controls.
        parser.AddParsedSubObject(Me.__BuildControlamntsplfee())
        parser.AddParsedSubObject(Me.__BuildControldispersplfee())
        parser.AddParsedSubObject(Me.__BuildControldissplfee())
        parser.AddParsedSubObject(Me.__BuildControlnetsplfee())
        parser.AddParsedSubObject(Me.__BuildControlTaxheadSpl())
        parser.AddParsedSubObject(Me.__BuildControlhidSplheadtxcode())
        parser.AddParsedSubObject(Me.__BuildControlhidSplheadtxper())
        parser.AddParsedSubObject(Me.__BuildControlTaxSplfee())
        parser.AddParsedSubObject(Me.__BuildControlcmbauthsplfee())
        parser.AddParsedSubObject(Me.__BuildControlcmbcatgsplfee())
        parser.AddParsedSubObject(New LiteralControl("</td></tr><tr><td colspan=""9"">"))
        parser.AddParsedSubObject(Me.__BuildControlamntreg())
        parser.AddParsedSubObject(Me.__BuildControldisperreg())
        parser.AddParsedSubObject(Me.__BuildControldisreg())
        parser.AddParsedSubObject(Me.__BuildControlnetreg())
        parser.AddParsedSubObject(Me.__BuildControlTaxheadreg())
        parser.AddParsedSubObject(Me.__BuildControlhidRegheadtxcode())
        parser.AddParsedSubObject(Me.__BuildControlhidRegheadtxper())
        parser.AddParsedSubObject(Me.__BuildControlTaxreg())
        parser.AddParsedSubObject(Me.__BuildControlcmbauthreg())
        parser.AddParsedSubObject(Me.__BuildControlcmbcatgreg())
        parser.AddParsedSubObject(New LiteralControl("</td></tr><tr><td colspan=""9"">"))
        ' The MLC row has no discount controls and no authority or category combos: only amount,
        ' net, tax head, the two hidden tax fields and the tax.
        parser.AddParsedSubObject(Me.__BuildControlamntmlc())
        parser.AddParsedSubObject(Me.__BuildControlnetmlc())
        parser.AddParsedSubObject(Me.__BuildControlTaxheadmlc())
        parser.AddParsedSubObject(Me.__BuildControlhidMlcheadtxcode())
        parser.AddParsedSubObject(Me.__BuildControlhidMlcheadtxper())
        parser.AddParsedSubObject(Me.__BuildControlTaxmlc())
        parser.AddParsedSubObject(New LiteralControl("</td></tr><tr><td colspan=""9"">"))
        ' Last row of the charge-head table: total amount, total net and total tax.
        parser.AddParsedSubObject(Me.__BuildControltxtTotalAmount())
        parser.AddParsedSubObject(Me.__BuildControltxtTotalNetamt())
        parser.AddParsedSubObject(Me.__BuildControltxtTotalTaxamt())
        parser.AddParsedSubObject(New LiteralControl("</td></tr></table>"))
        ' After the charge-head table come the apply button, the advance-related hidden fields,
        ' the split button and divadvance, which is the container's final child.
        parser.AddParsedSubObject(Me.__BuildControlapplyBTN())
        parser.AddParsedSubObject(Me.__BuildControlhdnisadv())
        parser.AddParsedSubObject(Me.__BuildControlhidTotalAdvance())
        parser.AddParsedSubObject(Me.__BuildControlhidAdvanceSettle())
        parser.AddParsedSubObject(Me.__BuildControlbtnAdvanceSplit())
        parser.AddParsedSubObject(Me.__BuildControldivadvance())
    End Sub

    ''' <summary>
    ''' A cell 10% wide, right-aligned, whose children come from 27 builder calls in numeric order
    ''' from __BuildControl__control82 to __BuildControl__control109, leaving out
    ''' __BuildControl__control83; this order is their render order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control82())
        parser.AddParsedSubObject(Me.__BuildControl__control84())
        parser.AddParsedSubObject(Me.__BuildControl__control85())
        parser.AddParsedSubObject(Me.__BuildControl__control86())
        parser.AddParsedSubObject(Me.__BuildControl__control87())
        parser.AddParsedSubObject(Me.__BuildControl__control88())
        parser.AddParsedSubObject(Me.__BuildControl__control89())
        parser.AddParsedSubObject(Me.__BuildControl__control90())
        parser.AddParsedSubObject(Me.__BuildControl__control91())
        parser.AddParsedSubObject(Me.__BuildControl__control92())
        parser.AddParsedSubObject(Me.__BuildControl__control93())
        parser.AddParsedSubObject(Me.__BuildControl__control94())
        parser.AddParsedSubObject(Me.__BuildControl__control95())
        parser.AddParsedSubObject(Me.__BuildControl__control96())
        parser.AddParsedSubObject(Me.__BuildControl__control97())
        parser.AddParsedSubObject(Me.__BuildControl__control98())
        parser.AddParsedSubObject(Me.__BuildControl__control99())
        parser.AddParsedSubObject(Me.__BuildControl__control100())
        parser.AddParsedSubObject(Me.__BuildControl__control101())
        parser.AddParsedSubObject(Me.__BuildControl__control102())
        parser.AddParsedSubObject(Me.__BuildControl__control103())
        parser.AddParsedSubObject(Me.__BuildControl__control104())
        parser.AddParsedSubObject(Me.__BuildControl__control105())
        parser.AddParsedSubObject(Me.__BuildControl__control106())
        parser.AddParsedSubObject(Me.__BuildControl__control107())
        parser.AddParsedSubObject(Me.__BuildControl__control108())
        parser.AddParsedSubObject(Me.__BuildControl__control109())
        Return ctrl
    End Function

    ''' <summary>
    ''' A cell holding the lblTax label and four hidden inputs, all filled from the current repeater
    ''' item's data. It has no ID; its visibility is decided each time it data-binds, not when it is
    ''' built.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control110() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: left;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control111())
        parser.AddParsedSubObject(Me.__BuildControl__control112())
        parser.AddParsedSubObject(Me.__BuildControl__control113())
        parser.AddParsedSubObject(Me.__BuildControl__control114())
        parser.AddParsedSubObject(Me.__BuildControl__control115())
        ' Until DataBind reaches this cell, it keeps the default Visible = True; the handler then
        ' sets it from hdnMHCGST as that value stands at binding time.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control110
        Return ctrl
    End Function

    ''' <summary>
    ''' Examples: hdnMHCGST.Value "N" gives False, so the cell and its hidden inputs are not
    ''' rendered and those inputs are not posted; "Y", "" or lowercase "n" give True, because
    ''' "&lt;&gt;" compares the strings with case.
    ''' </summary>
    Public Sub __DataBinding__control110(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, HtmlTableCell).Visible = (hdnMHCGST.Value <> "N")
    End Sub

    ''' <summary>
    ''' ID "lblTax" repeats in every item, but each RepeaterItem is a naming container, so the
    ''' rendered ids differ per item and FindControl("lblTax") on an item returns that item's own
    ''' label.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As Label
        Dim ctrl As New Label()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblTax"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control111
        Return ctrl
    End Function

    ''' <summary>
    ''' Reads the "Tax" column of the item's data through late binding on DataItem. Convert.ToString
    ''' turns Nothing or DBNull into "" and formats numbers with the current thread's culture, so
    ''' 12.5 shows as "12,5" under a culture that uses a decimal comma.
    ''' </summary>
    Public Sub __DataBinding__control111(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As Label = CType(sender, Label)
        ' Binding only works inside a repeater item: any other BindingContainer type makes CType
        ' throw InvalidCastException, and Nothing leads to a NullReferenceException on the next
        ' line.
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Text = Convert.ToString(container.DataItem("Tax"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidTaxhead takes the same "Tax" column as lblTax; a Label renders as text and is not posted,
    ''' while this hidden input carries the value back with the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxhead"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control112
        Return ctrl
    End Function

    Public Sub __DataBinding__control112(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("Tax"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidTaxCode holds the item's "TaxCode" column, converted the same way, with Nothing or DBNull
    ''' becoming "".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control113
        Return ctrl
    End Function

    Public Sub __DataBinding__control113(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("TaxCode"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The ID hidSalesperc and the column "TaxSalePer" have different names, so searching for one
    ''' name will not find the other.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSalesperc"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control114
        Return ctrl
    End Function

    Public Sub __DataBinding__control114(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("TaxSalePer"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidSgstper holds the item's "Sgstper" column, converted with the current culture.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSgstper"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control115
        Return ctrl
    End Function

    Public Sub __DataBinding__control115(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("Sgstper"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' A cell 5% wide holding the tax amount box and three hidden inputs. Its visibility follows
    ''' the same hdnMHCGST rule as __BuildControl__control110, so the two cells show or hide
    ''' together.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: right;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control117())
        parser.AddParsedSubObject(Me.__BuildControl__control118())
        parser.AddParsedSubObject(Me.__BuildControl__control119())
        parser.AddParsedSubObject(Me.__BuildControl__control120())
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control116
        Return ctrl
    End Function

    Public Sub __DataBinding__control116(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, HtmlTableCell).Visible = (hdnMHCGST.Value <> "N")
    End Sub

    ''' <summary>
    ''' Read-only text box lblTaxAmt shows the item's "TaxAmt"; being readonly and not disabled, it
    ''' is still posted with the form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "lblTaxAmt"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 83%; text-align: right;")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control117
        Return ctrl
    End Function

    Public Sub __DataBinding__control117(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputText = CType(sender, HtmlInputText)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("TaxAmt"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidTaxamt is bound to the same "TaxAmt" column as lblTaxAmt, so right after binding both
    ''' hold the same string.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxamt"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control118
        Return ctrl
    End Function

    Public Sub __DataBinding__control118(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("TaxAmt"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidChTax holds the item's "ChTax" column and, next, hidCrTax holds "CrTax"; both become ""
    ''' for Nothing or DBNull.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidChTax"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control119
        Return ctrl
    End Function

    Public Sub __DataBinding__control119(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("ChTax"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCrTax"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control120
        Return ctrl
    End Function

    Public Sub __DataBinding__control120(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.Value = Convert.ToString(container.DataItem("CrTax"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Centred cell 5% wide holding only the edit button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control122())
        Return ctrl
    End Function

    ''' <summary>
    ''' When clicked inside a repeater item, an ImageButton bubbles its CommandName and
    ''' CommandArgument to the Repeater's ItemCommand, so a handler tells edit from delete by
    ''' "EditRow" and finds the row by the argument. The image path is relative, so moving the page
    ''' to another folder changes which file it points to.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ImageButton1"
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        ctrl.CommandName = "EditRow"
        ctrl.CssClass = "NewButton nd"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control122
        Return ctrl
    End Function

    ''' <summary>
    ''' CommandArgument carries the item's "ItemSlno" as a string; Nothing or DBNull gives "", so
    ''' code that parses it as a number has to allow for an empty value.
    ''' </summary>
    Public Sub __DataBinding__control122(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.CommandArgument = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Centred cell 5% wide holding only the delete button.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.__BuildControl__control124())
        Return ctrl
    End Function

    ''' <summary>
    ''' Delete button set up like the edit button, but with CommandName "DeleteRow" and its own ID,
    ''' so both buttons in an item can be told apart in ItemCommand.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imgDelete"
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; cursor: pointer;")
        ctrl.CommandName = "DeleteRow"
        ctrl.CssClass = "NewButton nd"
        ctrl.ToolTip = "Delete Row"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control124
        Return ctrl
    End Function

    ''' <summary>
    ''' Same binding as the edit button: both buttons of an item carry the same ItemSlno, and only
    ''' CommandName distinguishes the action.
    ''' </summary>
    Public Sub __DataBinding__control124(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(ctrl.BindingContainer, RepeaterItem)
        ctrl.CommandArgument = Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Centred cell 5% wide with only a style and no children.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As HtmlTableCell
        Dim ctrl As New HtmlTableCell("td")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%; text-align: center;")
        Return ctrl
    End Function

    ''' <summary>
    ''' The builders fill this class's control fields: the tree's at FrameworkInitialize, the update panels' at Init,
    ''' the repeaters' templates as their items are made. The page's code-behind reads the same controls, and handles
    ''' their events, through its own fields of the same names, so each control is handed on to it at those points.
    ''' </summary>
    Private Shared ReadOnly HandedOnFields As Reflection.PropertyInfo()() = GetType(op_registration_aspx).GetProperties(
        Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly).Select(
        Function(field) {field, GetType(Global.Registration).GetProperty(field.Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)}).Where(
        Function(pair) pair(1) IsNot Nothing AndAlso pair(1).CanWrite AndAlso pair(0).CanRead).ToArray()

    ''' <summary>
    ''' Does one pass over every pair in HandedOnFields, copying each member of this class onto the
    ''' code-behind member of the same name. It can run many times: the reference check skips pairs
    ''' already in step, so repeated calls cost one compare per pair.
    ''' </summary>
    Private Sub HandOnControls(ByVal sender As Object, ByVal e As EventArgs)
        For Each pair As Reflection.PropertyInfo() In HandedOnFields
            Dim field As Reflection.PropertyInfo = pair(0), codeBehind As Reflection.PropertyInfo = pair(1)
            Dim value As Object = field.GetValue(Me, Nothing)
            ' "Is" compares references, so a pair is skipped when both sides hold the same control
            ' and also when both are still Nothing; a member that has not been built yet is never
            ' written.
            If value Is codeBehind.GetValue(Me, Nothing) Then Continue For
            ' Setting through the base property is what lets the code-behind see the control; if
            ' that setter has side effects, they run once for each new control.
            codeBehind.SetValue(Me, value, Nothing)
            ' Repeater items are made after this pass, when items are created or bound, so each
            ' new repeater gets HandOnControls on both events. Because a repeater already in step
            ' is skipped, its handlers are added once per repeater instance; the sender and e
            ' arguments are not used.
            If TypeOf value Is Repeater Then
                AddHandler CType(value, Repeater).ItemCreated, AddressOf HandOnControls
                AddHandler CType(value, Repeater).ItemDataBound, AddressOf HandOnControls
            End If
        Next
    End Sub

    ''' <summary>
    ''' The pass runs before MyBase.OnInit raises Init, so Init handlers in the code-behind already
    ''' see every control built at FrameworkInitialize.
    ''' </summary>
    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        HandOnControls(Me, e)
        MyBase.OnInit(e)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' A second pass before MyBase.OnLoad raises Load picks up members set during Init, such as
        ' update panel content, so Load handlers see them too.
        HandOnControls(Me, e)
        MyBase.OnLoad(e)
    End Sub

End Class
End Namespace
