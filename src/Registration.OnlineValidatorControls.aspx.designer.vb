Option Strict On
Option Explicit On


Partial Public Class Registration
    Inherits System.Web.UI.Page

    '''<summary>
    '''txtbanknmPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtbanknmPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlBank control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlBank As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlSwipe control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlSwipe As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnok control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnok As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''popupdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents popupdate As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''grdproced control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdproced As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdatePanel3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel3 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''divPendingAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divPendingAdvance As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtStatus_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Ptname As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Cardno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Cardno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Dob As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Gender control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Gender As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Limit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Limit As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Payerlicno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Payerlicno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Phno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Phno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Policyholder control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Policyholder As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Policyno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Validfrom control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Validfrom As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Validto control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Validto As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtStatus_Payercode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtStatus_Payercode As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''upValidator_Status control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents upValidator_Status As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''UpdateProgress3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdateProgress3 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''lblOnline_Curdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Curdate As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Curtime control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Curtime As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Ptno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Ptno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Dob As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Dob As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Dob As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Dob control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Dob As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Ptname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Ptname As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Ptname As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Ptname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Ptname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Emiratesid As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Emiratesid As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Emiratesid As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Emiratesid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Emiratesid As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Policyno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Policyno As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Policyno As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Policyno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Policyno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Insurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Insurance As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Insurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Insurance As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Insurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Insurance As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Insurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Insurance As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOnline_Policyname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Policyname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgElgOnline_Policyname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgElgOnline_Policyname As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgErrOnline_Policyname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgErrOnline_Policyname As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblStatus_Online_Policyname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblStatus_Online_Policyname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgOnline_Error control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgOnline_Error As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''imgOnline_Elg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgOnline_Elg As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''lblOnline_Error control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOnline_Error As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''imgOnline_Download control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgOnline_Download As Global.System.Web.UI.HtmlControls.HtmlImage

    '''<summary>
    '''upValidator_Error control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents upValidator_Error As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''UpdateProgress1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdateProgress1 As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''btnOnline_Validate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOnline_Validate As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnOnline_SaveValidate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOnline_SaveValidate As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''btnOnline_PolicyValidate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOnline_PolicyValidate As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''divKioskReg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divKioskReg As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtCustomer_CL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCustomer_CL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFrom_CL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFrom_CL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTo_CL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTo_CL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCrlimit_CL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCrlimit_CL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTaken_CL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTaken_CL As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''txtEmpcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmpcode As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtEmpname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmpname As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ddlSearchType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlSearchType As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnShowEmployee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnShowEmployee As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''trBar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trBar As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trCard control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trCard As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trBill control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trBill As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trDigitalBill control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trDigitalBill As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''trRecord control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trRecord As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''UpdatepanelMaster1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatepanelMaster1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''lblEDTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblEDTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divEDTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divEDTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtEDRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDRelation As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''trEDRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents trEDRelation As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtEDStaff control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEDStaff As Global.System.Web.UI.WebControls.TextBox

End Class
