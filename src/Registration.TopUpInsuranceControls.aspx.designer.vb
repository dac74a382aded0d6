Option Strict On
Option Explicit On


Partial Public Class Registration
    Inherits System.Web.UI.Page

    '''<summary>
    '''RptProcedReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RptProcedReq As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''divInsurance2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divInsurance2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hidInsurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsurance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidNewIns control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidNewIns As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidActCredit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidActCredit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Submit1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Submit1 As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    '''<summary>
    '''Hidden1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Hidden1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btDeletePatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btDeletePatient As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btPatientSearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btPatientSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btReloadPatientData control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btReloadPatientData As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btbindinsurancegrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btbindinsurancegrid As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''crosscnlBTN control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents crosscnlBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btSex control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btSex As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btTitle As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnPolicyDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPolicyDetails As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnorgcredit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnorgcredit As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btncreditlmit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btncreditlmit As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnSchemeDoctor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnSchemeDoctor As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''chkTPAtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkTPAtop As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtTPAINstop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTPAINstop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidTPACodetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTPACodetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtInsurancetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInsurancetop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidInsurancetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsurancetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidInsCompanyTypetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsCompanyTypetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPolicytop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPolicytop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPolicytop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPolicytop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdncopayforalltop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdncopayforalltop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''div4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div4 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtTPAIDtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTPAIDtop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidTpCodetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTpCodetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPolicyNotop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPolicyNotop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''rgvpolicynotop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rgvpolicynotop As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''txtMemberIDtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMemberIDtop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtInsuValidFromtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInsuValidFromtop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtInsuValidTotop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtInsuValidTotop As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''div5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div5 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''addtopupBTN control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents addtopupBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''cleartopupBTN control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cleartopupBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnPolicyDetailstop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPolicyDetailstop As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hidOPMaxLimittop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidOPMaxLimittop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCoPayPertop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoPayPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCoPayProcPertop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoPayProcPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCoPayPerCellingtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoPayPerCellingtop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDeductConsultPertop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDeductConsultPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDeductProcPertop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDeductProcPertop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDedAmtConsulttop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDedAmtConsulttop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDedAmtProctop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDedAmtProctop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidcopaypharperstop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidcopaypharperstop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSchemeCodetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSchemeCodetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCoPayGrosstop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoPayGrosstop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCOPERBASEDONtop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCOPERBASEDONtop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidInsTypetop control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInsTypetop As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnlastvisit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnlastvisit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''fileup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents fileup As Global.System.Web.UI.WebControls.FileUpload

    '''<summary>
    '''rptdocuments control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptdocuments As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''chktoken control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chktoken As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''lblStaffCompany control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStaffCompany As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtStaffCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaffCode As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''hidScCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidScCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSccDesc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSccDesc As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtStaffAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaffAge As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaffName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffDoj control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaffDoj As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffDesignation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaffDesignation As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtStaffDepartment control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStaffDepartment As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtreason control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtreason As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DdlAuthority control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DdlAuthority As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''lblinsdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblinsdate As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbltime control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbltime As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblpatientno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblpatientno As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbldob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldob As Global.System.Web.UI.HtmlControls.HtmlGenericControl

End Class
