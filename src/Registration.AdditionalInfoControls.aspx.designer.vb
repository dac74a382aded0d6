Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    '''<summary>
    '''RptRegistration control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RptRegistration As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''Label2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbldisclimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbldisclimit As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Label3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''hiddisclimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hiddisclimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtOccupation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOccupation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidOccupation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidOccupation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''chkRetired control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkRetired As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtWorkPlace control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtWorkPlace As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtOrganisation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOrganisation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidOrganisation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidOrganisation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtDesignation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDesignation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtOffNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOffNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''tr1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tr1 As Global.System.Web.UI.HtmlControls.HtmlTableRow

    '''<summary>
    '''txtEmpID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmpID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtEmpRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmpRelation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidEmpRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidEmpRelation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtLangSpoken control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtLangSpoken As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtBloodGroup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidBloodGroup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtGuardian control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtGuardian As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtGuardRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtGuardRelation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidGuardRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidGuardRelation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtfathername control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtfathername As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtmothername control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtmothername As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPtAnnIncome control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPtAnnIncome As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtReligion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtReligion As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidReligion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidReligion As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtOffEmpId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtOffEmpId As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCustAppNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCustAppNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCustDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCustDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtMaritalStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtMaritalStatus As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidMaritalStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMaritalStatus As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtSpouse control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpouse As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSpOccupation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpOccupation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidSpOccupation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSpOccupation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtSpBloodGroup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidSpBloodGroup control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSpBloodGroup As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblPatient control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPatient As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblSpouse control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblSpouse As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ddlPtRhStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlPtRhStatus As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlSpRhStatus control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlSpRhStatus As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtPtAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPtAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSpAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPtEducation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPtEducation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtSpEducation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtSpEducation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRelativeName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelativeName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbRelativeGender control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbRelativeGender As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtRelativeAge control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelativeAge As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRelativePhone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelativePhone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtRelation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidRelation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRelation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPrAdd1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd1 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chkCopy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkCopy As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtPrAdd2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd2 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrAdd3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd3 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrAdd4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrAdd4 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrRegion As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrRegion control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrRegion As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPrPincode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrPincode As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtPrTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrTaluk As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrTaluk control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrTaluk As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPrDistrict control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrDistrict As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrDistrict control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrDistrict As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblPrState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPrState As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPrState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrState As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrState As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''lblPrPhone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPrPhone As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtPrPhone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPrPhone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''tab_1_contents control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tab_1_contents As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chkforeigner control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkforeigner As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtFNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFNationality As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidFNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidFNationality As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPassportNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPassportNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIssuedPlace control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIssuedPlace As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIssuedDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIssuedDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtExpDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtExpDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFDocNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFDocNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIssuedDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIssuedDetails As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''txtDocIssuedDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDocIssuedDate As Global.System.Web.UI.HtmlControls.HtmlInputText
End Class
