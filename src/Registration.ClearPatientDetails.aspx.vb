' Resets the patient registration page to a blank form so that a new patient can be entered. It
' clears text inputs and their hidden code fields, puts dropdowns, radios and checkboxes back to
' their defaults, and writes zero into the amount fields using the configured decimal count. It
' also rebuilds the parts that come from the data layer: the MRD serial display, the ID-document
' repeater and its footer dropdown, the procedure repeater, the OP fee details and the
' registration date. The value of hfmenu decides whether a new patient number is generated or the
' visit fields are shown empty. Any exception is logged and swallowed, so the form can be left
' only partly cleared.
#Region "Imports"

Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Data.OleDb
Imports System.Globalization
Imports System
Imports System.Reflection
Imports System.Net.Mail
Imports System.Web.Mail
Imports System.Web.UI.Page
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Web.HttpServerUtility
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data.SqlClient
Imports System.Security
Imports System.Security.Cryptography
Imports System.Math

#End Region


Partial Class Registration
    Inherits System.Web.UI.Page

#Region "Methods"


    ''' <summary>
    ''' Resets are plain assignments that run in order, so a failure part way through leaves every
    ''' later field holding the previous patient's data.
    ''' </summary>
    Private Sub ClearPatientDetails()
        Try

            ' The insurance grid's checkboxes are unticked on the client through jQuery when the
            ' document is ready, rather than through server controls.
            _genfun.RunScript(Me, "$(document).ready(function() { $('#grdInsurance').find('input[id*=chkSelect]:checkbox').prop('checked', false);});", False)
            txtFirstName.Value = String.Empty
            ' The tooltip is written again along with the value, so the name inputs show their
            ' field label after a reset.
            txtFirstName.Attributes.Add("title", "First Name")
            txtSurname.Value = String.Empty
            txtSurname.Attributes.Add("title", "Surname")
            txtDOB.Value = String.Empty
            txtAgeYears.Value = String.Empty
            txtAgeMonths.Value = String.Empty
            txtAgeDays.Value = String.Empty
            txtAddress1.Value = String.Empty
            txtAddress1.Attributes.Add("title", "Address Line 1")
            txtAddress2.Attributes.Add("title", "Address Line 2")
            txtAddress3.Attributes.Add("title", "Address Line 3")
            txtAddress4.Attributes.Add("title", "Address Line 4")
            txtMobile.Value = String.Empty
            txtHomePhone.Value = String.Empty
            txtAddress3.Value = String.Empty
            txtAddress4.Value = String.Empty
            txtFax.Value = String.Empty
            txtCity.Value = String.Empty
            hidCity.Value = String.Empty
            txtEmiratesID.Value = String.Empty
            txtEmirates.Value = String.Empty
            txtDistrict.Value = String.Empty
            txtNationality.Value = String.Empty
            hidNationality.Value = String.Empty
            txtEmail.Value = String.Empty
            txtLangSpoken.Value = String.Empty
            txtSourceInfo.Value = String.Empty
            hidSourceInfo.Value = String.Empty
            txtReligion.Value = String.Empty
            hidReligion.Value = String.Empty
            hidOccupation.Value = String.Empty
            txtOccupation.Value = String.Empty
            txtRelativeName.Value = String.Empty
            txtRelation.Value = String.Empty
            hidRelation.Value = String.Empty
            txtWorkPlace.Value = String.Empty
            txtPrAdd1.Value = String.Empty
            txtOrganisation.Value = String.Empty
            hidOrganisation.Value = String.Empty
            txtMaritalStatus.Value = String.Empty
            hidMaritalStatus.Value = String.Empty
            txtPrAdd3.Value = String.Empty
            txtBloodGroup.Value = String.Empty
            txtPrPhone.Value = String.Empty
            txtPin.Value = String.Empty
            txtRegRenewalAmt.Value = String.Empty
            radnone.Checked = True
            cmbtitle.SelectedIndex = 0
            cmbGender.SelectedIndex = 0
            txtFNationality.Value = String.Empty
            txtPassportNo.Value = String.Empty
            txtIssuedPlace.Value = String.Empty
            txtIssuedDate.Value = String.Empty
            txtExpDate.Value = String.Empty
            txtFDocNo.Value = String.Empty
            txtIssuedDetails.Value = String.Empty
            txtDocIssuedDate.Value = String.Empty
            txtDocExpDate.Value = String.Empty
            txtFRemarks.Value = String.Empty
            chkTPA.Checked = False
            txtTPAINs.Value = String.Empty
            hidTpCode.Value = String.Empty
            txtInsurance.Value = String.Empty
            hidInsurance.Value = String.Empty
            txtInsOrganisation.Value = String.Empty
            hidInsOrganisation.Value = String.Empty
            txtPolicy.Value = String.Empty
            hidPolicy.Value = String.Empty
            txtScheme.Value = String.Empty
            hidSchemeCode.Value = String.Empty
            rdoCoPayNet.Checked = True
            rdoCoPayNetIP.Checked = True
            txtOPMaxLimit.Value = String.Empty
            txtCoPayPerCelling.Value = String.Empty
            txtTPAID.Value = String.Empty
            txtPolicyNo.Value = String.Empty
            txtMemberID.Value = String.Empty
            txtInsurType.Value = String.Empty
            txtInsuValidFrom.Value = String.Empty
            txtInsuValidTo.Value = String.Empty
            txtCoPayPer.Value = String.Empty
            txtCoPayProcPer.Value = String.Empty
            txtDedAmtConsult.Value = String.Empty
            txtDedAmtProc.Value = String.Empty
            txtDeductConsultPer.Value = String.Empty
            txtDeductProcPer.Value = String.Empty
            ' Binding Nothing removes all rows the grid held for the previous patient; the grid is
            ' hidden later as well.
            grdInsurance.DataSource = Nothing
            grdInsurance.DataBind()
            lblTotPayable.Value = ""
            hidTotPayable.Value = ""
            txtRegRenewalAmt.Value = String.Empty
            chkInsurance.Checked = False
            ' FormatNumber takes its digit count from decimalCount and turns grouping off with
            ' TriState.False, so a decimalCount of "2" gives "0.00" and "3" gives "0.000". A
            ' non-numeric decimalCount makes Convert.ToInt32 throw, and the catch then skips all
            ' the resets that follow.
            lblgrossAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString
            lbltotAmount.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString
            lblnetAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString
            txtCustomer.Value = ""
            hidCustCode.Value = ""
            lblcreditlimit.InnerHtml = ""
            lblcreditlimit.Visible = False
            lbldisAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString
            hfInsuranceNo.Value = ""
            lblnetAmt.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString
            lbltotaltax.Value = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString
            txtcopaypharpers.Value = ""
            rdoCoPayNet.Checked = True
            rdoCoPayNetIP.Checked = True
            chkforeigner.Checked = False
            txtservice.Value = ""

            Dim _regBl As New RegistrationBLL
            Dim _dtRegvalidation As DataTable

            ' Only the first row of the registration settings table is read. The yearly MRD serial
            ' is fetched and shown only when OPC_MRDYEARLYSERNO_REQ is "Y". If the table is empty,
            ' the serial text and Divmrd keep their current state.
            _dtRegvalidation = _regBl.GetPatientRegistrationDetails()
            If (_dtRegvalidation.Rows.Count > 0) Then
                If _dtRegvalidation.Rows(0)("OPC_MRDYEARLYSERNO_REQ").ToString = "Y" Then
                    ' The serial comes from the page-level _registrationBLL, not from the local
                    ' _regBl that supplied the settings.
                    txtmrdserial.InnerHtml = _registrationBLL.GetMRDSerialno()
                    Divmrd.Visible = True
                Else
                    txtmrdserial.InnerHtml = ""
                    Divmrd.Visible = False

                End If
            End If
            txtschemval.Value = ""
            txtMLCAmount.Value = ""
            chkMLCForPatient.Checked = False
            chkMLC.Checked = False
            chkEmergency.Checked = False
            chkInsurance.Checked = False
            chkNAEmail.Checked = False
            hdupdfrom.Value = ""
            disperreg.Value = "0"
            disreg.Value = "0"
            txtregdisc.Value = ""
            hidregfee.Value = ""
            hiddispreg.Value = ""
            txtrefdoctor.Value = ""
            txtRefhospital.Value = ""
            hdnrefhoname.Value = ""
            hdnrefdocode.Value = ""
            hdnRefDocName.Value = ""
            hdnrefhocode.Value = ""
            hdnopccashcollect.Value = ""
            hdnschemecode.Value = ""
            hdnValidatemaxlimit.Value = ""
            imgPhoto.Src = ""

            ' The photo held in Session and the saved file name in ViewState are dropped so that
            ' the previous patient's photo does not carry over along with the cleared imgPhoto.
            If Session("PatientPhoto") <> Nothing Then
                Session("PatientPhoto") = Nothing
            End If
            If ViewState("SaveFileName") <> Nothing Then
                ViewState("SaveFileName") = Nothing
            End If
            txtPtAnnIncome.Value = ""
            txtRelativeAge.Value = ""
            cmbRelativeGender.SelectedIndex = 0
            txtMidname.Value = String.Empty
            txtMidname.Attributes.Add("title", "Middle Name")
            cmbvisastat.Value = ""
            cmbCOR.Value = ""
            cmbncntrtype.Value = ""
            cmbncntrstrttype.Value = ""
            txtfathername.Value = String.Empty
            txtmothername.Value = String.Empty


            ' When the page is opened from an appointment with a DoCode but no Bkslno,
            ' FillRepeater is not called; in every other case it runs with an empty argument.
            If Request("Bkslno") = "" And Request("From") = "Appointment" And (Request("DoCode") <> "") Then
            Else
                FillRepeater("")
            End If

            Dim strdate As String
            ' The date comes from BillRefundBLL.GetDate as a string in dd/MM/yyyy form. It is
            ' parsed into titledate and formatted again with the invariant culture, so the
            ' separator stays "/" whatever the server culture is.
            strdate = New BillRefundBLL().GetDate
            Dim titledate As DateTime
            _genfun.ConvertToDate(strdate, titledate, "dd/MM/yyyy")
            txtRegDate.Value = titledate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' A menu value of "R" means registration only: a new patient number is generated and
            ' the visit fields are hidden. Any other value shows the visit number, date and bill
            ' number fields empty.
            If hfmenu.Value = "R" Then
                GeneratePatientNo()
                lblVisit.Visible = False
                txtVisitNo.Visible = False
                txtDate.Visible = False
                lblDate.Visible = False
            Else
                lblVisit.Visible = True
                txtVisitNo.Visible = True
                lblDate.Visible = True
                txtDate.Visible = True
                txtDate.Value = String.Empty
                txtVisitNo.Value = String.Empty
                txtBillNo.Value = String.Empty
            End If
            Dim _dtidproof As New DataTable()

            ' An empty DataTable is bound so that the documents repeater has no items but still
            ' renders its footer, which holds the add-document controls.
            rptdocuments.DataSource = _dtidproof
            rptdocuments.DataBind()
            Dim _footeritem As System.Web.UI.Control
            ' The footer is the last control in the repeater, and its first child is searched for
            ' dropID and lblfootslno. This depends on the repeater having a footer template.
            _footeritem = rptdocuments.Controls(rptdocuments.Controls.Count - 1).Controls(0)

            ' The list of codes starts with the quoted blank "' '", so it is never empty. Each
            ' card type code in the repeater is appended in quotes, so codes A1 and B2 would give
            ' "' ','A1','B2'". Since the repeater was just bound empty, the loop adds nothing
            ' here.
            Dim _existingids As String = "' '"
            For rptrow As Integer = 0 To rptdocuments.Items.Count - 1
                _existingids = _existingids & ",'" & CType(rptdocuments.Items(rptrow).FindControl("hidcardTypecode"), HtmlInputHidden).Value & "'"
            Next

            Dim _dtidmaster As DataTable
            _dtidmaster = _registrationBLL.GetIDproofmaster(_existingids, "")

            CType(_footeritem.FindControl("dropID"), HtmlSelect).DataSource = _dtidmaster
            ' Column 1 of the ID proof master is shown as the text and column 0 is used as the
            ' value, so these lines depend on the column order the query returns.
            CType(_footeritem.FindControl("dropID"), HtmlSelect).DataTextField = _dtidmaster.Columns(1).ToString
            CType(_footeritem.FindControl("dropID"), HtmlSelect).DataValueField = _dtidmaster.Columns(0).ToString
            CType(_footeritem.FindControl("dropID"), HtmlSelect).DataBind()
            ' The footer serial is the item count plus one, which is 1 right after the empty bind.
            CType(_footeritem.FindControl("lblfootslno"), HtmlGenericControl).InnerHtml = rptdocuments.Items.Count + 1
            FillRepeaterProc("")

            hdncreditlimit.Value = ""
            hdnvisitslnouniq.Value = ""

            hidSelToken.Value = ""
            hidSettlement.Value = ""
            hidMessage.Value = ""
            hdnisseparate.Value = ""
            hidSearchValues.Value = ""
            hidNewIns.Value = "Y"

            ' The Integer 0 is converted to the string "0", replacing the formatted zero written
            ' earlier unless GetOpFeeDetails sets the field again.
            lbltotaltax.Value = 0
            GetOpFeeDetails()
            hidDiscright.Value = ""
            txtAddress2.Value = ""
            txtTaluk.Value = ""
            hidTaluk.Value = ""
            txtState.Value = ""
            hidState.Value = ""
            ' The visa status value was already cleared above; this line also moves the selection
            ' back to the first option.
            cmbvisastat.SelectedIndex = 0
            txtAgent.Value = ""
            hidAgent.Value = ""
            txtMlcType.Value = ""
            hidMlcType.Value = ""
            chkRetired.Checked = False
            txtDesignation.Value = ""
            txtOffNo.Value = ""
            txtEmpID.Value = ""
            txtEmpRelation.Value = ""
            hidEmpRelation.Value = ""
            txtGuardian.Value = ""
            txtGuardRelation.Value = ""
            hidGuardRelation.Value = ""
            txtOffEmpId.Value = ""
            txtCustAppNo.Value = ""
            txtCustDate.Value = ""
            txtSpouse.Value = ""
            txtSpOccupation.Value = ""
            hidSpOccupation.Value = ""
            txtSpBloodGroup.Value = ""
            hidSpBloodGroup.Value = ""
            ddlPtRhStatus.SelectedIndex = 0
            ddlSpRhStatus.SelectedIndex = 0
            txtPtAge.Value = ""
            txtSpAge.Value = ""
            txtPtEducation.Value = ""
            txtSpEducation.Value = ""
            txtRelativePhone.Value = ""
            txtPrAdd2.Value = ""
            txtPrAdd4.Value = ""
            txtRegion.Value = ""
            hidRegion.Value = ""
            txtPrRegion.Value = ""
            hidPrRegion.Value = ""
            txtPrPincode.Value = ""
            txtPrTaluk.Value = ""
            hidPrTaluk.Value = ""
            txtPrDistrict.Value = ""
            hidPrDistrict.Value = ""
            txtPrState.Value = ""
            hidPrState.Value = ""
            txtPrPhone.Value = ""
            chkStaff.Checked = False
            txtStaff.Value = ""
            hidStaff.Value = ""

            ' The insurance fields at the top of the page are separate inputs from the detailed
            ' insurance section, so they are cleared here as well.
            txtInsurancetop.Value = ""
            txtPolicytop.Value = ""
            txtPolicyNotop.Value = ""
            txtMemberIDtop.Value = ""
            txtInsuValidFromtop.Value = ""
            txtInsuValidTotop.Value = ""
            chkTPAtop.Checked = False
            txtTPAINstop.Value = ""
            hidTPACodetop.Value = ""
            hidInsurancetop.Value = ""
            hidPolicytop.Value = ""
            ' If no item has the value 0, this assignment can throw, and the catch would then skip
            ' every reset after it.
            ddlReason.SelectedValue = 0
            hidKioskRegNo.Value = ""
            grdInsurance.Visible = False
            hidKioskSigned.Value = ""
            hidKioskSigFileName.Value = ""
            hidAppPatName.Value = ""
            txtRemarks.Value = ""

            ' The top-up section is hidden and the payment type select is enabled again on the
            ' client. This undoes any state left by the previous patient.
            _genfun.RunScript(Me, "$('#topupDIV').css('display', 'none');", True)
            _genfun.RunScript(Me, "$('#cmbPaymentType').removeAttr('disabled');", True)
            hidFromApp.Value = ""
            ' The advance values are reset to zero, and the advance label is shown with the same
            ' decimal formatting as the other amounts.
            hidadvance.Value = 0
            hidTotalAdvance.Value = 0
            hidAdvanceSettle.Value = ""
            lblAdvance.InnerText = FormatNumber(0, Convert.ToInt32(decimalCount), , , TriState.False).ToString

        Catch ex As Exception
            ' The log entry records the method name, the exception message and the raw request
            ' URL. The exception is not rethrown, so the caller carries on with whatever state the
            ' form reached.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

End Class
