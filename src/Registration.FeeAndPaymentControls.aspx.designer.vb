Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    '''<summary>
    '''btnCloseImgUpload control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCloseImgUpload As Global.System.Web.UI.HtmlControls.HtmlInputSubmit

    '''<summary>
    '''amntconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents amntconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disperconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents disperconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents disconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents netconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TaxheadCons control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TaxheadCons As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidConheadtxcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidConheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidConheadtxper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidConheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Taxconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbauthconsultation As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbcatgconsultation As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''deductconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents deductconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''copyperconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents copyperconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''copyconsultation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents copyconsultation As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''amntadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents amntadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disperadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents disperadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents disadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents netadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TaxheadAdv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TaxheadAdv As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidAdvheadtxcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAdvheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAdvheadtxper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAdvheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Taxadvbook As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbauthadvbook As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgadvbook control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbcatgadvbook As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''rpttxtrmrks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rpttxtrmrks As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''amntsplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents amntsplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dispersplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dispersplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dissplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dissplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netsplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents netsplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TaxheadSpl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TaxheadSpl As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidSplheadtxcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSplheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSplheadtxper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSplheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''TaxSplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TaxSplfee As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthsplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbauthsplfee As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgsplfee control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbcatgsplfee As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''amntreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents amntreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disperreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents disperreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''disreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents disreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents netreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Taxheadreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Taxheadreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidRegheadtxcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRegheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRegheadtxper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRegheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Taxreg As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''cmbauthreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbauthreg As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''cmbcatgreg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cmbcatgreg As Global.System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''amntmlc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents amntmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''netmlc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents netmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Taxheadmlc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Taxheadmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidMlcheadtxcode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMlcheadtxcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidMlcheadtxper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidMlcheadtxper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Taxmlc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Taxmlc As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTotalAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTotalAmount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTotalNetamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTotalNetamt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTotalTaxamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTotalTaxamt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''applyBTN control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents applyBTN As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnisadv control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnisadv As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidTotalAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTotalAdvance As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAdvanceSettle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAdvanceSettle As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''btnAdvanceSplit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAdvanceSplit As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''chkAdvNotReq control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkAdvNotReq As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''grdAdvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdAdvance As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''divadvance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divadvance As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''txtpatpayPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtpatpayPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcashPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcashPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcheqPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcheqPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcreditPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcreditPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcashsettle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcashsettle As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ddlBankpymt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ddlBankpymt As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cardnoPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cardnoPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txttotalsettle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txttotalsettle As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtchqnoPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtchqnoPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcardnmPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcardnmPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lblretnamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblretnamt As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtreturnamt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtreturnamt As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtchqdatePOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtchqdatePOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtexpdatePOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtexpdatePOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtaccnoPOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtaccnoPOP As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtauthcodePOP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtauthcodePOP As Global.System.Web.UI.HtmlControls.HtmlInputText

End Class
