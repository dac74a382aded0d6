Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class op_registration_aspx
    Inherits Global.Registration

    '''<summary>
    '''txtPrPhone control.
    '''</summary>
    Protected WithEvents txtPrPhone As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''tab_1_contents control.
    '''</summary>
    Protected WithEvents tab_1_contents As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chkforeigner control.
    '''</summary>
    Protected WithEvents chkforeigner As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtFNationality control.
    '''</summary>
    Protected WithEvents txtFNationality As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidFNationality control.
    '''</summary>
    Protected WithEvents hidFNationality As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPassportNo control.
    '''</summary>
    Protected WithEvents txtPassportNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIssuedPlace control.
    '''</summary>
    Protected WithEvents txtIssuedPlace As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIssuedDate control.
    '''</summary>
    Protected WithEvents txtIssuedDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtExpDate control.
    '''</summary>
    Protected WithEvents txtExpDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFDocNo control.
    '''</summary>
    Protected WithEvents txtFDocNo As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtIssuedDetails control.
    '''</summary>
    Protected WithEvents txtIssuedDetails As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''txtDocIssuedDate control.
    '''</summary>
    Protected WithEvents txtDocIssuedDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDocExpDate control.
    '''</summary>
    Protected WithEvents txtDocExpDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtFRemarks control.
    '''</summary>
    Protected WithEvents txtFRemarks As Global.System.Web.UI.HtmlControls.HtmlTextArea

    ''' <summary>
    ''' Builds the txtPrPhone text input, stores it in the page field of the same name and returns
    ''' it to __BuildControltab_1_contents, which appends it as the last input of that tab, right
    ''' after lblPrPhone. Every setting here becomes a rendered HTML attribute, so the limits it
    ''' sets act only in the browser.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPrPhone() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ' The field is assigned before any attribute is set, so page code that later reads
        ' txtPrPhone gets this same instance, the one that ends up inside tab_1_contents.
        txtPrPhone = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPrPhone"
        ctrl.Name = "txtPrPhone"
        ' MaxLength renders as the maxlength attribute and stops typing after 20 characters in the
        ' browser; HtmlInputText does not cut the posted Value down to this length on the server.
        ctrl.MaxLength = 20
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ' The handler's result is returned so that NumbersOnly can cancel a key press: when it
        ' returns false the browser drops that keystroke and the character never reaches the box.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Phone")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText PersonelRight2")
        ' The data-manname and data-tab values are emitted verbatim as HTML5 data-* attributes for
        ' client script to read; nothing in this builder uses them.
        CType(ctrl, IAttributeAccessor).SetAttribute("data-manname", "Ptc_Prphone")
        CType(ctrl, IAttributeAccessor).SetAttribute("data-tab", "second")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the tab_1_contents div and fills its child list in one fixed pass: static markup
    ''' chunks alternate with server controls from the individual builders, ending with txtPrPhone.
    ''' The order of the AddParsedSubObject calls is the rendered order of the tab, so moving a call
    ''' moves that field's HTML relative to the surrounding table markup and changes its index in
    ''' Controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltab_1_contents() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        tab_1_contents = ctrl
        ' TemplateControl points the div at this page, so the div and its children are tied to the
        ' page that builds them.
        ctrl.TemplateControl = Me
        ctrl.ID = "tab_1_contents"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "tab_contents")
        ' Children are added through IParserAccessor, the interface the page parser uses; each
        ' AddParsedSubObject call appends one object to the div's Controls, so the first call here
        ' becomes Controls(0).
        Dim parser As IParserAccessor = ctrl
        ' CreateResourceBasedLiteralControl(offset, size, True) takes size characters of static
        ' HTML from the page's string resource, starting at offset; True marks the chunk as
        ' ASCII-only. The chunks lie end to end: 2243 + 779 = 3022, which is where the next
        ' resource chunk starts, and so on. Changing one length without shifting every later
        ' offset would splice in the wrong markup.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2243, 779, True))
        Dim txtOccupationCtrl As HtmlInputText = __BuildControltxtOccupation()
        parser.AddParsedSubObject(txtOccupationCtrl)
        ' Short whitespace runs between neighbouring inputs are inline LiteralControl strings
        ' rather than resource chunks. They take up no resource offset, so adding or removing one
        ' never shifts the numbers in the resource calls.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        ' Each text input that has a hid-prefixed partner is followed directly by that hidden
        ' input, with only whitespace between them, so the pair stays together in the markup.
        Dim hidOccupationCtrl As HtmlInputHidden = __BuildControlhidOccupation()
        parser.AddParsedSubObject(hidOccupationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim chkRetiredCtrl As CheckBox = __BuildControlchkRetired()
        parser.AddParsedSubObject(chkRetiredCtrl)
        ' This chunk starts at 3022, exactly where the previous one (2243, 779) ended, and its 552
        ' characters run up to 3574, the next offset.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3022, 552, True))
        Dim txtWorkPlaceCtrl As HtmlInputText = __BuildControltxtWorkPlace()
        parser.AddParsedSubObject(txtWorkPlaceCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3574, 495, True))
        Dim txtOrganisationCtrl As HtmlInputText = __BuildControltxtOrganisation()
        parser.AddParsedSubObject(txtOrganisationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim hidOrganisationCtrl As HtmlInputHidden = __BuildControlhidOrganisation()
        parser.AddParsedSubObject(hidOrganisationCtrl)
        ' This chunk (4069, 494) ends at 4563. The next resource call starts at 4563 even though
        ' an inline literal and tr1 are added in between, which shows that inline text and
        ' controls use none of the resource range.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4069, 494, True))
        Dim txtDesignationCtrl As HtmlInputText = __BuildControltxtDesignation()
        parser.AddParsedSubObject(txtDesignationCtrl)
        ' This inline literal closes the current cell and row before tr1. Because tr1 is a
        ' server-side HtmlTableRow rather than static text, it has to be added as a control in
        ' this exact spot, between the closing </tr> and the markup that follows.
        parser.AddParsedSubObject(New LiteralControl("                                                            " & vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        "))
        Dim tr1Ctrl As HtmlTableRow = __BuildControltr1()
        parser.AddParsedSubObject(tr1Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4563, 370, True))
        Dim txtEmpIDCtrl As HtmlInputText = __BuildControltxtEmpID()
        parser.AddParsedSubObject(txtEmpIDCtrl)
        ' Visible captions such as Emp. Relation live in inline literals, so relabeling one means
        ' editing the string here; the resource chunks stay untouched.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Emp. Relation" & vbCrLf & "                                                                "))
        Dim txtEmpRelationCtrl As HtmlInputText = __BuildControltxtEmpRelation()
        parser.AddParsedSubObject(txtEmpRelationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim hidEmpRelationCtrl As HtmlInputHidden = __BuildControlhidEmpRelation()
        parser.AddParsedSubObject(hidEmpRelationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4933, 870, True))
        Dim txtLangSpokenCtrl As HtmlInputText = __BuildControltxtLangSpoken()
        parser.AddParsedSubObject(txtLangSpokenCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5803, 496, True))
        Dim txtBloodGroupCtrl As HtmlInputText = __BuildControltxtBloodGroup()
        parser.AddParsedSubObject(txtBloodGroupCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim hidBloodGroupCtrl As HtmlInputHidden = __BuildControlhidBloodGroup()
        parser.AddParsedSubObject(hidBloodGroupCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6299, 813, True))
        Dim txtGuardianCtrl As HtmlInputText = __BuildControltxtGuardian()
        parser.AddParsedSubObject(txtGuardianCtrl)
        ' The Relation caption between txtGuardian and txtGuardRelation is inline text as well,
        ' with deeper indentation than the neighbouring literals.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    Relation" & vbCrLf & "                                                                    "))
        Dim txtGuardRelationCtrl As HtmlInputText = __BuildControltxtGuardRelation()
        parser.AddParsedSubObject(txtGuardRelationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim hidGuardRelationCtrl As HtmlInputHidden = __BuildControlhidGuardRelation()
        parser.AddParsedSubObject(hidGuardRelationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7112, 496, True))
        Dim txtfathernameCtrl As HtmlInputText = __BuildControltxtfathername()
        parser.AddParsedSubObject(txtfathernameCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7608, 496, True))
        Dim txtmothernameCtrl As HtmlInputText = __BuildControltxtmothername()
        parser.AddParsedSubObject(txtmothernameCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8104, 496, True))
        Dim txtPtAnnIncomeCtrl As HtmlInputText = __BuildControltxtPtAnnIncome()
        parser.AddParsedSubObject(txtPtAnnIncomeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8600, 491, True))
        Dim txtReligionCtrl As HtmlInputText = __BuildControltxtReligion()
        parser.AddParsedSubObject(txtReligionCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim hidReligionCtrl As HtmlInputHidden = __BuildControlhidReligion()
        parser.AddParsedSubObject(hidReligionCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9091, 820, True))
        Dim txtOffEmpIdCtrl As HtmlInputText = __BuildControltxtOffEmpId()
        parser.AddParsedSubObject(txtOffEmpIdCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9911, 501, True))
        Dim txtCustAppNoCtrl As HtmlInputText = __BuildControltxtCustAppNo()
        parser.AddParsedSubObject(txtCustAppNoCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10412, 564, True))
        Dim txtCustDateCtrl As HtmlInputText = __BuildControltxtCustDate()
        parser.AddParsedSubObject(txtCustDateCtrl)
        ' Offsets still chain without gaps here: 10412 + 564 = 10976, the start of this chunk, and
        ' 10976 + 855 = 11831, the start of the next one.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10976, 855, True))
        Dim txtMaritalStatusCtrl As HtmlInputText = __BuildControltxtMaritalStatus()
        parser.AddParsedSubObject(txtMaritalStatusCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim hidMaritalStatusCtrl As HtmlInputHidden = __BuildControlhidMaritalStatus()
        parser.AddParsedSubObject(hidMaritalStatusCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11831, 490, True))
        Dim txtSpouseCtrl As HtmlInputText = __BuildControltxtSpouse()
        parser.AddParsedSubObject(txtSpouseCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12321, 636, True))
        Dim txtSpOccupationCtrl As HtmlInputText = __BuildControltxtSpOccupation()
        parser.AddParsedSubObject(txtSpOccupationCtrl)
        ' The literals between the Sp-prefixed spouse fields mix a caption (Bloodgroup) with
        ' whitespace, so txtSpOccupation, hidSpOccupation, txtSpBloodGroup and hidSpBloodGroup
        ' render as one run with no resource chunk between them.
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                                                "))
        Dim hidSpOccupationCtrl As HtmlInputHidden = __BuildControlhidSpOccupation()
        parser.AddParsedSubObject(hidSpOccupationCtrl)
        parser.AddParsedSubObject(New LiteralControl("       " & vbCrLf & "                                                                  Bloodgroup" & vbCrLf & "                                                                "))
        Dim txtSpBloodGroupCtrl As HtmlInputText = __BuildControltxtSpBloodGroup()
        parser.AddParsedSubObject(txtSpBloodGroupCtrl)
        parser.AddParsedSubObject(New LiteralControl("                                                            " & vbCrLf & "                                                                "))
        Dim hidSpBloodGroupCtrl As HtmlInputHidden = __BuildControlhidSpBloodGroup()
        parser.AddParsedSubObject(hidSpBloodGroupCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12957, 778, True))
        ' lblPatient and lblSpouse head two side-by-side cells, and the inline literals add the
        ' closing </td> and a new <td style="width:36%">. The pairs below keep that layout: each
        ' Pt-prefixed control goes in the first cell and its Sp-prefixed counterpart in the next,
        ' for example ddlPtRhStatus then ddlSpRhStatus.
        Dim lblPatientCtrl As HtmlGenericControl = __BuildControllblPatient()
        parser.AddParsedSubObject(lblPatientCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        </td>" & vbCrLf & "                                                                        <td style=""width:36%"">" & vbCrLf & "                                                                            "))
        Dim lblSpouseCtrl As HtmlGenericControl = __BuildControllblSpouse()
        parser.AddParsedSubObject(lblSpouseCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13735, 503, True))
        Dim ddlPtRhStatusCtrl As DropDownList = __BuildControlddlPtRhStatus()
        parser.AddParsedSubObject(ddlPtRhStatusCtrl)
        ' Only a td break separates the two Rh status lists, so they render in adjacent cells of
        ' the same row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        </td>" & vbCrLf & "                                                                        <td>" & vbCrLf & "                                                                            "))
        Dim ddlSpRhStatusCtrl As DropDownList = __BuildControlddlSpRhStatus()
        parser.AddParsedSubObject(ddlSpRhStatusCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14238, 511, True))
        Dim txtPtAgeCtrl As HtmlInputText = __BuildControltxtPtAge()
        parser.AddParsedSubObject(txtPtAgeCtrl)
        ' The same td break follows txtPtAge so that txtSpAge lands in the neighbouring cell.
        parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                                                                        </td>" & vbCrLf & "                                                                        <td>" & vbCrLf & "                                                                            "))
        Dim txtSpAgeCtrl As HtmlInputText = __BuildControltxtSpAge()
        parser.AddParsedSubObject(txtSpAgeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14749, 515, True))
        Dim txtPtEducationCtrl As HtmlInputText = __BuildControltxtPtEducation()
        parser.AddParsedSubObject(txtPtEducationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15264, 307, True))
        Dim txtSpEducationCtrl As HtmlInputText = __BuildControltxtSpEducation()
        parser.AddParsedSubObject(txtSpEducationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15571, 1114, True))
        Dim txtRelativeNameCtrl As HtmlInputText = __BuildControltxtRelativeName()
        parser.AddParsedSubObject(txtRelativeNameCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16685, 501, True))
        Dim cmbRelativeGenderCtrl As DropDownList = __BuildControlcmbRelativeGender()
        parser.AddParsedSubObject(cmbRelativeGenderCtrl)
        ' The Relative's Age caption sits in an inline literal between cmbRelativeGender and
        ' txtRelativeAge, so no resource offset is spent on it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                Relative's Age" & vbCrLf & "                                                                "))
        Dim txtRelativeAgeCtrl As HtmlInputText = __BuildControltxtRelativeAge()
        parser.AddParsedSubObject(txtRelativeAgeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17186, 575, True))
        Dim txtRelativePhoneCtrl As HtmlInputText = __BuildControltxtRelativePhone()
        parser.AddParsedSubObject(txtRelativePhoneCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17761, 496, True))
        Dim txtRelationCtrl As HtmlInputText = __BuildControltxtRelation()
        parser.AddParsedSubObject(txtRelationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim hidRelationCtrl As HtmlInputHidden = __BuildControlhidRelation()
        parser.AddParsedSubObject(hidRelationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18257, 814, True))
        Dim txtPrAdd1Ctrl As HtmlInputText = __BuildControltxtPrAdd1()
        parser.AddParsedSubObject(txtPrAdd1Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19071, 285, True))
        ' chkCopy sits between txtPrAdd1 and txtPrAdd2; the inline literal after it closes its
        ' cell and opens the cell that holds txtPrAdd2.
        Dim chkCopyCtrl As CheckBox = __BuildControlchkCopy()
        parser.AddParsedSubObject(chkCopyCtrl)
        parser.AddParsedSubObject(New LiteralControl("  </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
        Dim txtPrAdd2Ctrl As HtmlInputText = __BuildControltxtPrAdd2()
        parser.AddParsedSubObject(txtPrAdd2Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19356, 437, True))
        Dim txtPrAdd3Ctrl As HtmlInputText = __BuildControltxtPrAdd3()
        parser.AddParsedSubObject(txtPrAdd3Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19793, 437, True))
        Dim txtPrAdd4Ctrl As HtmlInputText = __BuildControltxtPrAdd4()
        parser.AddParsedSubObject(txtPrAdd4Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20230, 505, True))
        Dim txtPrRegionCtrl As HtmlInputText = __BuildControltxtPrRegion()
        parser.AddParsedSubObject(txtPrRegionCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim hidPrRegionCtrl As HtmlInputHidden = __BuildControlhidPrRegion()
        parser.AddParsedSubObject(hidPrRegionCtrl)
        ' The Pincode caption is inline text placed right after hidPrRegion, so the region pair
        ' and txtPrPincode share one stretch of markup.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    Pincode" & vbCrLf & "                                                                "))
        Dim txtPrPincodeCtrl As HtmlInputText = __BuildControltxtPrPincode()
        parser.AddParsedSubObject(txtPrPincodeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20735, 507, True))
        Dim txtPrTalukCtrl As HtmlInputText = __BuildControltxtPrTaluk()
        parser.AddParsedSubObject(txtPrTalukCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim hidPrTalukCtrl As HtmlInputHidden = __BuildControlhidPrTaluk()
        parser.AddParsedSubObject(hidPrTalukCtrl)
        ' The District caption likewise sits in an inline literal after hidPrTaluk.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    District" & vbCrLf & "                                                                "))
        Dim txtPrDistrictCtrl As HtmlInputText = __BuildControltxtPrDistrict()
        parser.AddParsedSubObject(txtPrDistrictCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim hidPrDistrictCtrl As HtmlInputHidden = __BuildControlhidPrDistrict()
        parser.AddParsedSubObject(hidPrDistrictCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21242, 285, True))
        ' lblPrState and lblPrPhone are server-side generic controls rather than static text, so
        ' page code can change their content at run time; each is added just before the input it
        ' sits beside.
        Dim lblPrStateCtrl As HtmlGenericControl = __BuildControllblPrState()
        parser.AddParsedSubObject(lblPrStateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
        Dim txtPrStateCtrl As HtmlInputText = __BuildControltxtPrState()
        parser.AddParsedSubObject(txtPrStateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim hidPrStateCtrl As HtmlInputHidden = __BuildControlhidPrState()
        parser.AddParsedSubObject(hidPrStateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
        Dim lblPrPhoneCtrl As HtmlGenericControl = __BuildControllblPrPhone()
        parser.AddParsedSubObject(lblPrPhoneCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        ' This is the only builder called from this method whose body appears in this file; it
        ' runs here, so the txtPrPhone field is set only once the tab has been built.
        Dim txtPrPhoneCtrl As HtmlInputText = __BuildControltxtPrPhone()
        parser.AddParsedSubObject(txtPrPhoneCtrl)
        ' The last chunk (21527, 487) ends at 22014, the highest resource position this tab reads,
        ' and it is added after txtPrPhone so that it closes the tab's content.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21527, 487, True))
        ' The div is returned fully populated; this method does not attach it to any parent, which
        ' is left to its caller.
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the chkforeigner server CheckBox and stores it in its field. Unlike the HtmlControls
    ''' in this file it is a WebControl, so it takes a theme skin and gets its Checked state from
    ''' posted form data on postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlchkforeigner() As CheckBox
        Dim ctrl As CheckBox = New CheckBox()
        chkforeigner = ctrl
        ' The stylesheet skin is applied before ID and Checked are set, so those explicit values
        ' win over anything the skin supplies; calling it after them would let the skin overwrite
        ' them.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "chkforeigner"
        ' Checked starts False each time the control is built; on a postback the posted data then
        ' sets it to the user's choice, so this line fixes only the initial state.
        ctrl.Checked = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtFNationality, a 40-character text input at half the row width with the browser's
    ''' own autocomplete suggestions turned off; it is stored in its field before being returned.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFNationality() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtFNationality = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFNationality"
        ctrl.Name = "txtFNationality"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Nationality")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds hidFNationality, a hidden input that is posted with the form but never shown. No Name
    ''' is set here, so its posted name comes from the control's UniqueID, as with any
    ''' HtmlInputControl.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidFNationality() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidFNationality = ctrl
        ctrl.ID = "hidFNationality"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtPassportNo, capped at 40 characters in the browser, with every keystroke filtered
    ''' by a client-side handler.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPassportNo() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtPassportNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPassportNo"
        ctrl.Name = "txtPassportNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "PassportNo")
        ' alpha(event) is returned so that its result decides whether each key press is kept; a
        ' false result makes the browser drop the character.
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return alpha(event)")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtIssuedPlace, a 40-character text input at 70% width with autocomplete off.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtIssuedPlace() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtIssuedPlace = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtIssuedPlace"
        ctrl.Name = "txtIssuedPlace"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Issued Place")
        ' text-transform: uppercase changes only how the text looks. The posted value keeps the
        ' case the user typed, so server code that needs upper case must convert it itself.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 70%; text-transform: uppercase;")
        ctrl.MaxLength = 40
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtIssuedDate. A MaxLength of 10 fits exactly one date in the DD/MM/YYYY form shown
    ''' as the placeholder: 2 + 1 + 2 + 1 + 4 = 10 characters.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtIssuedDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtIssuedDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtIssuedDate"
        ctrl.Name = "txtIssuedDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText datefortxt")
        ' On focus the page calls NewCal with this control's ID and the format string 'ddmmyyyy'.
        ' The ID is written as a literal, so renaming the control means changing this argument
        ' too.
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtIssuedDate','ddmmyyyy')")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtExpDate with the same size, placeholder and class as txtIssuedDate; the difference
    ''' is that its onfocus handler calls NewCal1 instead of NewCal, with the same ('id','ddmmyyyy')
    ''' argument shape.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtExpDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtExpDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtExpDate"
        ctrl.Name = "txtExpDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText datefortxt")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal1('txtExpDate','ddmmyyyy')")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtFDocNo, a text input at 60% width that stops typing at 50 characters, with
    ''' autocomplete off.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFDocNo() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtFDocNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtFDocNo"
        ctrl.Name = "txtFDocNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
        ctrl.MaxLength = 50
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Document No")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtIssuedDetails. HtmlTextArea has no MaxLength property, so the 50-character limit
    ''' is written as a raw maxlength attribute; browsers that honor it on textarea apply it, and
    ''' the server takes whatever is posted.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtIssuedDetails() As HtmlTextArea
        Dim ctrl As HtmlTextArea = New HtmlTextArea()
        txtIssuedDetails = ctrl
        ctrl.Name = "txtIssuedDetails"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtIssuedDetails"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "50")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Issued Document Info")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtDocIssuedDate on the txtIssuedDate pattern (10 characters, DD/MM/YYYY); its
    ''' onfocus call passes its own ID to NewCal.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDocIssuedDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDocIssuedDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDocIssuedDate"
        ctrl.Name = "txtDocIssuedDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText datefortxt")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtDocIssuedDate','ddmmyyyy')")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtDocExpDate the same way. Its onfocus calls NewCal, unlike txtExpDate, which calls
    ''' NewCal1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDocExpDate() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        txtDocExpDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtDocExpDate"
        ctrl.Name = "txtDocExpDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        ctrl.MaxLength = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText datefortxt")
        CType(ctrl, IAttributeAccessor).SetAttribute("onfocus", "javascript:NewCal('txtDocExpDate','ddmmyyyy')")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds txtFRemarks, a full-width text area whose 100-character limit is a raw maxlength
    ''' attribute, since HtmlTextArea has no MaxLength property.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFRemarks() As HtmlTextArea
        Dim ctrl As HtmlTextArea = New HtmlTextArea()
        txtFRemarks = ctrl
        ctrl.Name = "txtFRemarks"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewText")
        ctrl.ID = "txtFRemarks"
        ' Rows renders as the rows attribute and gives five visible lines; it does not limit how
        ' many lines can be typed.
        ctrl.Rows = 5
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "100")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Remarks")
        Return ctrl
    End Function
End Class
End Namespace
