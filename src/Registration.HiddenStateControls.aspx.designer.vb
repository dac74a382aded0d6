Option Strict On
Option Explicit On


Partial Public Class Registration
    Inherits System.Web.UI.Page

    '''<summary>
    '''hfSerialNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfSerialNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfStandby control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfStandby As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfConsultFee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfConsultFee As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfuserCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfuserCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSearchValues control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSearchValues As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfBLCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfBLCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnarcancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnarcancel As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdDayCloseStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdDayCloseStatus As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfPatientID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfPatientID As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfregpdcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfregpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfconpdcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfconpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfrenpdcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfrenpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfadvpdcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfadvpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfmlcpdcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfmlcpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfsplpdcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfsplpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDacode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDacode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDccode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDccode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnrpcslno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrpcslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfmenu control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfmenu As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfIsInsurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfIsInsurance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidregfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidregfee As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfvisitno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfvisitno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfpagename control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfpagename As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfpendingvisitdocode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfpendingvisitdocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfpendingvisitdoname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfpendingvisitdoname As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfInsuranceNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfInsuranceNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfschemes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfschemes As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfconfirm control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfconfirm As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfblockstatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfblockstatus As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidconsfeeright control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidconsfeeright As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidconsldays control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidconsldays As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnvisitslno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnvisitslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnvisitslnouniq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnvisitslnouniq As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdIsdoctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdIsdoctor As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnptcent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnptcent As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdIsBarcodePrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdIsBarcodePrint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdCardPrint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdCardPrint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidregdacode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidregdacode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCitizenAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCitizenAge As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidVisitalertYear control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidVisitalertYear As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidforeignsccode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidforeignsccode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidopdocvisit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidopdocvisit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidinspaymode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidinspaymode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidactfeedslno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidactfeedslno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidsencitizen_ptcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidsencitizen_ptcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidregdccode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidregdccode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidVrqSlNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidVrqSlNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidonlvld control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidonlvld As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCash control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCash As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCredit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCredit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPatientRecord control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPatientRecord As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidtopup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidtopup As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidMinPatDOB control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMinPatDOB As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidpatinfofromcardreader control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidpatinfofromcardreader As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnBlockVisitLeave control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnBlockVisitLeave As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidonlvldtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidonlvldtop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btDoctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btDoctor As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btEIDAimg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btEIDAimg As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btSession control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btSession As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnedit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnedit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnpatientdupli control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnpatientdupli As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMessage As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPatientEditing control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPatientEditing As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidTaxchange control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTaxchange As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnschemecunslt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnschemecunslt As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnPatientType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPatientType As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btAttachDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btAttachDoc As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hidShowKioskReg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidShowKioskReg As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnSplFeeBasedConsFee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnSplFeeBasedConsFee As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnManualRefDr control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnManualRefDr As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnInsDeptpaymode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnInsDeptpaymode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''userdislimitLBL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents userdislimitLBL As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblprioritytokn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblprioritytokn As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblmsgsearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblmsgsearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
