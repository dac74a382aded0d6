Partial Public Class Registration
    Inherits System.Web.UI.Page

    '''<summary>
    '''txtNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNationality As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidNationality As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblEmirates control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEmirates As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hdnNationalIdFormat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnNationalIdFormat As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtEmiratesID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmiratesID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRefhospital control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRefhospital As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnrefhocode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrefhocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnrefhoname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrefhoname As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtrefdoctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtrefdoctor As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnrefdocode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnrefdocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnRefDocName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnRefDocName As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''registrationlablId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents registrationlablId As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtRegRenewalAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRegRenewalAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdgrowscount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdgrowscount As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtregdisc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtregdisc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hiddispreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hiddispreg As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtservice control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtservice As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkMLCForPatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkMLCForPatient As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''hidMlcType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMlcType As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtMlcType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMlcType As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMLCAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMLCAmount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''radVVIP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents radVVIP As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radVIP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents radVIP As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''radnone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents radnone As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''chkTaxReqd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkTaxReqd As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''TaxReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TaxReq As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''chkEmergency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkEmergency As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''imgPhoto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgPhoto As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblgrossAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblgrossAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lbldisAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldisAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lblnetAmt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblnetAmt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''divtotaltax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divtotaltax As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''lbltotaltax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltotaltax As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidtotptaytax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidtotptaytax As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidtotcrpaytax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidtotcrpaytax As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divtotaltaxtd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divtotaltaxtd As Global.System.Web.UI.HtmlControls.HtmlTableCell

    '''<summary>
    '''lblTotPayable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTotPayable As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidTotPayable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTotPayable As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''totrefundamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents totrefundamt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''totrefund control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents totrefund As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''lblAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAdvance As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbltotAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltotAmount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Tr2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Tr2 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''hdnreason control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnreason As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnauthcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnauthcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''chkInsurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkInsurance As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''chkMLC control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkMLC As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''lblresno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblresno As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtHomePhone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtHomePhone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkNAEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkNAEmail As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmail As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFax As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtschemval control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtschemval As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnschemecode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnschemecode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnschemeChanged control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnschemeChanged As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnValidatemaxlimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnValidatemaxlimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnValidityDays control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnValidityDays As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtSourceInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSourceInfo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidSourceInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSourceInfo As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtAgent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtAgent As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidAgent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAgent As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''chkStaff control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkStaff As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtStaff control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaff As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidStaff control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidStaff As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''cmbrefdoctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbrefdoctor As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbvisastat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbvisastat As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''notUAE1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents notUAE1 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''cmbncntrtype control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbncntrtype As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbncntrstrttype control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbncntrstrttype As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''notUAE2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents notUAE2 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtRemarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRemarks As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hfmhcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfmhcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfoucode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfoucode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfDoCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfDoCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfDPshortcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfDPshortcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfDoCname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfDoCname As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfopdcCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfopdcCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidHmspath control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidHmspath As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfDocDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfDocDate As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfSessionCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfSessionCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

End Class
