<%@ Page Title="" EnableEventValidation="false" Language="VB" MasterPageFile="~/Site.Master" AutoEventWireup="false" Inherits="Registration" CodeFile="registration.aspx.vb" %>

<%@ MasterType VirtualPath="~/Site.master" %>
<%@ Register Src="WucAttachDocuments.ascx" TagName="WucAttachDocuments" TagPrefix="uc1" %>
<%@ Register Src="PatientSearch.ascx" TagName="PatientSearch" TagPrefix="uc2" %>
<%@ Register Src="~/UserControl/wucSchemeDoctor.ascx" TagName="wucSchemeDoctor" TagPrefix="uc3" %>
<%@ Register Src="WucInstantCredit.ascx" TagName="WucInstantCredit" TagPrefix="uc4" %>
<%@ Register Src="WucPatUpdate.ascx" TagName="wucPatientCreditDisc" TagPrefix="uc3" %>
<%@ Register Src="~/UserControl/wucMemberClaimDoctor.ascx" TagName="WucMemberClaimDoctor" TagPrefix="uc5" %>
<%@ Register Src="~/UserControl/wucRenewalAppointment.ascx" TagName="WucRenewalAppointment" TagPrefix="uc6" %>
<%@ Register Src="~/UserControl/WucMultipleSource.ascx" TagName="WucMultipleSource" TagPrefix="uc7" %>
<%@ Register Src="~/UserControl/WucDoctorRequest.ascx" TagName="WucDoctorRequest" TagPrefix="uc9" %>
<%@ Register Src="UserControl/WucSSPolicySelect.ascx" TagName="SSPolicySelect"
    TagPrefix="uc8" %>
<%@ Register Src="UserControl/wucDiagAllergy.ascx" TagName="WucDiagAllergy" TagPrefix="uc10" %>
<%@ Register Src="~/UserControl/wucPatientVisitHistory.ascx" TagName="wucPatientVisitHistory" TagPrefix="uc11" %>
<%@ Register Src="UserControl/wucPatientFamDetails.ascx" TagName="wucPatientFamDetails" TagPrefix="uc12" %>
<%@ Register Src="UserControl/wucVisitHistory.ascx" TagName="wucVisitHistory" TagPrefix="uc13" %>
<%@ Register TagPrefix="ContextDemo" Namespace="System.Web.UI" Assembly="System.Web.Extensions, Version=3.5.0.0, Culture=neutral, PublicKeyToken=31bf3856ad364e35" %>
<%@ Register Src="~/UserControl/WucUpdatePatientInfo.ascx" TagName="wucUpdatePatientInfo"
    TagPrefix="uc14" %>
<%@ Register Src="UserControl/wucThyrocareAllCondaction.ascx" TagName="wucThyrocareAllCondaction"
    TagPrefix="uc15" %>
<%@ Register Src="~/UserControl/wucmodifyPC.ascx" TagName="wucmodifyPC" TagPrefix="uc16" %>
<%@ Register Src="~/UserControl/WucPolicyDetails.ascx" TagName="WucPolicyDetails"
    TagPrefix="uc18" %>
<asp:Content ID="Content1" ContentPlaceHolderID="HeadContent" runat="Server">
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">

    <script src="js/jquery.datetimepicker.js?v=<%=System.DateTime.Now.ToString("s")%>" type="text/javascript"></script>
    <script src="js/Registration.js?v=<%=System.DateTime.Now.ToString("s")%>" type="text/javascript"></script>
    <script src="js/Billing.js?v=<%=System.DateTime.Now.ToString("s")%>" type="text/javascript"></script>
    <script src="js/Advance.js?v=<%=System.DateTime.Now.ToString("s")%>" type="text/javascript"></script>
    <script src="js/ClaimPrint.js?v=<%=System.DateTime.Now.ToString("s")%>" type="text/javascript"></script>

    <link href="css/jquery-ui.css" rel="stylesheet"
        type="text/css" media="screen" />
    <script src="js/jquery-1.10.2.js" type="text/javascript"></script>

    <script src="js/jquery-ui.min.js?v=<%=System.DateTime.Now.ToString("s")%>" type="text/javascript"> </script>
    <link href="css/jquery-ui-1.10.3.custom.min.css?v=<%=System.DateTime.Now.ToString("s")%>"
        rel="stylesheet" type="text/css" media="screen" />
    <link href="css/jquery.datetimepicker.css?v=<%=System.DateTime.Now.ToString("s")%>"
        rel="stylesheet" type="text/css" media="screen" />

    <style type="text/css">
        #tab_1_contents td {
            overflow: hidden;
            white-space: nowrap;
            vertical-align: top;
        }

        .sample2 {
            background: red;
        }

            .sample2:hover {
                background: green;
                color: #000;
                border-color: blue;
            }

        .sample1 {
            color: #f4f9ab;
        }

            .sample1:hover {
                background-color: #54c219;
                color: #f4f9ab;
            }

        .RightArror {
            float: right;
            background: #ffffff;
            width: 13px;
            height: 13px;
            padding: 3px;
            margin-top: -6%;
            border: 1px solid #c0c0c0;
            z-index: 9999;
            right: -7px;
        }
    </style>

    <link rel="stylesheet" href="css/smoothness/jquery-ui.css" type="text/css" media="all"
        class="jsbin" />

    <script src="js/prototype.js" type="text/javascript" language="javascript"></script>

    <center>
        <div>
     
            <asp:Panel ID="panel1" runat="server">
                <div id="reg" runat="server" class="RegContent">
                    <asp:HiddenField ID="hiddnSelTab" runat="server" Value="1" />
                    <div id="nav">
                        <div id="tab_pat_dtl" class="tab_nav_normal">
                            Patient Details</div>

                        <div id="spacer_1" class="tab_nav_spacer">
                        </div>
                        <div id="tab_ins_dtl" class="tab_nav_normal">
                            Insurance Details</div>
                        <div id="spacer_2" class="tab_nav_spacer">
                        </div>
                        <div id="tab_docs" class="tab_nav_normal">
                            Documents</div>
                        <div id="spacer_3" class="tab_nav_spacer">
                        </div>

                    </div>
                    <!-- Div to display Tab contents -->
                    <asp:UpdatePanel runat="server" ID="updt1">

                        <ContentTemplate>
                            <div id="tab_contents">
                                <!-- Tab 1 Contents -->
                                <div id="tab_1_contents" class="tab_contents">
                                    <div id="PRdiv" style="width: 100%;">
                                        <div class="RightArror">
                                            <span id="patcreditinfohide" class="ui-icon ui-icon-carat-1-w">
                                                <img id="patcrdtimgshow" src="Images/arrow.jpg" style="margin-top: 0%;" /></span>
                                        </div>

                                         <div id="stickytable1" style="width: 100%; padding-left: 1%;" >

                                            <table style="width: 100%">
                                                <tr>
                                                    <td style="width: 15%">
                                                        <input type="text" id="txtPatientID" class="auto-style7" runat="server"
                                                            placeholder="Patient No" />
                                    
                                    
                                    <img id="srchregbtn" class="btn" style="display:none;" runat="server" data-icon="search" alt="Search" />
                                    <img id="pateditbtn" class="btn" style="display:none" data-icon="refresh" alt="Edit Patient" runat="server" onclick="Editpatient();" />
                                    <input type="hidden" id="hdupdfrom" runat="server" />
                                    <input type="hidden" id="hdPunslno" runat="server" />
                                    <input type="hidden" id="hidmemslno" runat="server" />
                                    <input type="hidden" id="hidoutlet" runat="server" />
                                    <input type="hidden" id="hidpkcode" runat="server" />
                                    <input type="hidden" id="pkdate" runat="server" />
                                    <input type="hidden" id="hidportaltab" value="" runat="server" />
                                    <input type="hidden" id="hdnbkslno" runat="server" />
                                    <input type="hidden" id="hdntime" runat="server" />
                                    <input type="hidden" id="hdntoken" runat="server" />
                                    <input type="hidden" id="hdnapptime" runat="server" />
                                    <input type="hidden" id="hdnautodob" runat="server" />
                                    <input type="hidden" id="hdntabid" runat="server" />
                                    <input type="hidden" id="hdnvisitcount" runat="server" />
                                    <input type="hidden" id="hdnisseparate" runat="server" />
                                    <input type="hidden" id="hdncomplsryvisit" runat="server" />
                                    <input type="hidden" id="hidnoninsureddisclimit" runat="server" />
                                    <input type="hidden" id="hidinsureddisclimit" runat="server" />
                                     <input type="hidden" id="hidschemedislimit" runat="server" value="0" />
                                    <input type="hidden" id="hdnopccashcollect" runat="server" />
                                    <input type="hidden" id="hdncashcollpage" runat="server" />
                                    <input type="hidden" id="hdntimeortoken" runat="server" />
                                    <input type="hidden" id="hdnvsreqslno" runat="server" />
                                    
                                    <input type="hidden" id="hidRegTaxAmount" runat="server" />
                                    <input type="hidden" id="hidMlcTaxAmount" runat="server" />

                                    <input type="hidden" id="hidEIDsessionid" runat="server" />
                                    <input type="hidden" id="hidEIDpath" runat="server" />
                                    <input type="hidden" id="hidEIDAimgpath" runat="server" />
                                    <input type="hidden" id="hiduae" runat="server" />
                                    <input type="hidden" id="hdnoucode" runat="server" />
                                    <input type="hidden" id="hidPatientIDOPB" runat="server" /> 
                                       <input type="hidden" id="hidNewChildptno" runat="server" /> 
                                              <input type="hidden" id="hidChildPatientAge" runat="server" /> 
                                    <input type="hidden" id="hidUploadpath" runat="server" />  
                                    <input type="hidden" id="hidOnlineValidation" runat="server" /> 
                                    <input type="hidden" id="hidSelToken" runat="server" value="0" />
                                    <input type="hidden" id="txtMemberIdFormat" runat="server" />
                                    <input type="hidden" id="txtMemberIdFormatTop" runat="server" />
                                    <input type="button" id="btnTokenSelection" runat="server" style="display: none" />
                                    <input type="hidden" id="hdnAttchFrom" runat="server" />
                                    <input type="hidden" id="hdnAttachSlno" runat="server" />
                                    <input type="hidden" id="hdnServerpath" runat="server" />
                                    <input type="hidden" id="hdnSourse" runat="server" />
                                    <input type="hidden" id="hdnFileName" runat="server" />
                                    <input type="hidden" id="hdnSourseIDCard" runat="server" />
                                    <input type="hidden" id="hdnFileNameIDCard" runat="server" />
                                </td>
                                <td style="white-space: nowrap; width: 17%; padding-left: 1%;" align="right">
                                    <span id="lblRegDate" runat="server" style="display: inline-block; width: 93%; font-weight: bold;">Reg Date</span>
                                    <input type="text" id="txtRegDate" runat="server" style="width: 40%;" />
                                    <input type="hidden" id="hdnRenRegdate" runat="server" />
                                </td>
                                <td style="white-space: nowrap; width: 65%">
                                    <span id="lblDate" runat="server" style="display: inline-block; width: 72%; font-weight: bold;">OP Date</span>
                                    <input type="text" id="txtDate" runat="server" style="width: 40px;" />
                                    <span id="lblVisit" runat="server" style="display: inline-block; width: 20%; font-weight: bold;">OP No</span>
                                    <input type="text" id="txtVisitNo" runat="server" style="width: 19%;" readonly="readonly" />
                                    <span id="lblbillno" runat="server" style="display: inline-block; width: 16%; font-weight: bold;">Bill No</span>
                                    <input type="text" id="txtBillNo" runat="server" style="width: 15%;" readonly="readonly" />
                                    Patient Type
                                    <asp:DropDownList ID="cmbPatientType" runat="server" Style="width: 14%">
                                    </asp:DropDownList>
                                        Payment Type
                                    <asp:DropDownList ID="cmbPaymentType" runat="server" Style="width: 12.5%">
                                    </asp:DropDownList>
                                </td>
                            </tr>
                        </table>
                    </div>

                    <div id="PRRightDiv">
                            <div class="tsliderMRDrequest" id="Divmrd" runat="server">
                                <uc9:WucDoctorRequest ID="wucDoctorRequest" runat="server" />
                            </div>
                         <div id="crosscnltnDIV" runat="server" style="position: absolute; display: none; left: 45%; top: 5%;
                                            margin-left: 20%; margin-top: 15%;"></div>
                                            <img class="topright-btn" align="right" src="Images/close_round.fw.png" onclick="ValidateClose('A')"
                                                style="cursor: pointer; margin-bottom: 10px" />
                                            <table style="background-color: #d6413c; color: white" cellpadding="10">
                                                <tr>
                                                    <td>Cancel Appointment
                                                    </td>
                                                    <td>
                                                        <span id="lblcancel" runat="server"></span>
                                                    </td>
                                                </tr>
                                                <tr>
                                                    <td colspan="2">
                                                        <table style="background-color: white; color: black; width: 100%">
                                                            <tr>
                                                                <td>Reason
                                                                </td>

                                                            </tr>
                                                            <tr>
                                                                <td>
                                                                    <textarea id="txtreason" class="TEXTAREA" maxlength="2000" style="width: 100%;"></textarea>
                                                                </td>

                                                            </tr>
                                                        </table>

                                                    </td>
                                                </tr>
                                          
                                                <tr>
                                                    <td colspan="2" align="center" style="padding:0px;margin:0px;padding-right:2%;">
                                                        <input type="button" id="btnreasonclose" class="btn" value="Close remarks" onclick="validateremarksclose()" style="float:right" />
                                                        <input type="button" id="btncancel" onclick="Cancelremarks(this.value)" class="btn"
                                                            value="Cancel Appointment" style="float:right" />
                                                    </td>
                                                </tr>
                                            </table>
                                                                <span id="lblcreditlimit" runat="server"></span>
                                                                <input type="hidden" id="hdncreditlimit" runat="server" />
                                        <table style="width: 100%; padding-left: 1%;">
                                            <tr>
                                                <td style="width: 10%">Title
                                                </td>
                                                <td style="width: 14%">
                                                    <asp:DropDownList ID="cmbtitle" runat="server">
                                                    </asp:DropDownList>
                                                </td>
                                                <td align="right" style="width: 12%">Patient First Name
                                                </td>
                                                <td style="width: 42%" colspan="2">
                                                    <input type="text" id="txtFirstName" runat="server" />
                                                                            <input type="hidden" id="hdnFirstName" runat="server" />
                                                </td>
                                                <td style="width: 32%" align="right">Patient Middle Name
                                                    <input type="text" id="txtMidname" runat="server" />
                                                </td>
                                                <td align="right" style="width: 2%">
                                                </td>
                                                <td style="width: 19%">Patient Last Name
                                                    <input type="text" id="txtSurname" runat="server" />
                                                </td>
                                                <td>
                                                </td>
                                            </tr>
                                            <tr runat="server">
                                                <td style="width: 10%">
                                                </td>
                                                <td style="width: 14%">
                                                </td>
                                                <td style="width: 7%" align="right">
                                                </td>
                                            </tr>
                                            <tr>
                                                <td align="left" style="width: 24%" runat="server" id="tdCheck">
                                                    <div runat="server" id="div12">
                                                    </div>
                                                </td>
                                                <td style="width: 10%" align="right">
                                                </td>
                                                <td style="width: 13%">
                                                                <input type="text" id="txtAddress1" runat="server" />
                                                                <input type="hidden" id="hdnAddress1" runat="server" />
                                                                <input type="text" id="txtAddress2" runat="server" style="width: 53%;" />
                                                </td>
                                                <td style="width: 28%">
                                                    <input type="text" id="txtAddress3" runat="server" style="width: 74%;" />
                                                                <span id="lblpobox" runat="server" style="display: inline-block; width: 32%; font-weight: bold;">P.O.Box</span>
                                                                <input type="text" id="txtAddress4" runat="server" style="width: 53%;" />
                                                            </td>
                                                        </tr>
                                                        
                                                         <tr id="trCity" runat="server">
                                                <td style="width: 7%">
                                                    <div runat="server" id="div14"></div>
                                                </td>
                                                <td style="width: 12%">
                                                    <div runat="server" id="div15"></div>
                                                </td>
                                                         </tr>
                                                        <tr id="trRegion" runat="server">
                                                    <td align="right" style="width: 10%">
                                                        <div runat="server" id="div17"></div>
                                                    </td>
                                                    <td style="width: 12%">
                                                        <div runat="server" id="div18"></div>
                                                    </td>
                                                        </tr>
                                                        
                                                        <tr id="trTaluk" runat="server">
                                                        </tr>
                                                        <tr>
                                                    <td align="right" style="width: 10%">
                                                        <span id="lblState" runat="server" style="display: inline-block; width: 8%; font-weight: bold;">State</span>
                                                            </td>
                                                            <td>
                                                                <input type="text" id="txtState" runat="server" readonly="readonly" style="width: 90%;" />
                                                                <input type="hidden" id="hidState" runat="server" />
                                                                <select id="cmbCOR" runat="server">
                                                                </select>
                                                                Mobile
                                                                <input type="text" id="txtMobile" runat="server" />
                                                                    <input type="hidden" id="hdnMobileNoFormat" runat="server" />
                                                                <input type="text" id="txtNationality" runat="server" style="width: 32%;" />
                                                                <input type="hidden" id="hidNationality" runat="server" />
                                                                <span id="lblEmirates" runat="server">Emirates Id</span>
                                                                <input type="hidden" id="hdnNationalIdFormat" runat="server" />
                                                                <input type="text" id="txtEmiratesID" runat="server" style="width: 14%;" />
                                                        Ref.Hosptial
                                                       
                                                        <input type="text" id="txtRefhospital" runat="server" style="width: 20%;" />
                                                                    
                                                                <input type="hidden" id="hdnrefhocode" value="" runat="server" />
                                                                 <input type="hidden" id="hdnrefhoname" value="" runat="server" />
                                                                Ref. Doctor
                                                              <input type="text" id="txtrefdoctor" runat="server" style="width: 20%;" />
                                                                <input type="hidden" id="hdnrefdocode" runat="server" />
                                                                   <input type="hidden" id="hdnRefDocName" value="" runat="server" />
                                                             
                                                       <span id="registrationlablId" runat="server" style="display: inline-block; width: 3%;">EID</span>
                                                            </td>
                                                            <td>
                                                                <input type="text" id="txtRegRenewalAmt" runat="server" readonly="readonly" style="width: 6%;" />
                                                                <input type="hidden" id="hdgrowscount" runat="server" />
                                                                Discount
                                                                <input type="text" id="txtregdisc" runat="server" style="width: 9%;" />
                                                                <input type="hidden" id="hiddispreg" runat="server" />
                                                                Service#
                                                                <input type="text" id="txtservice" runat="server" style="width: 14%;" />
                                                                <input type="checkbox" id="chkMLCForPatient" runat="server" />MLC
                                                                <input type="hidden" id="hidMlcType" runat="server" />
                                                            </td>
                                                            <td>
                                                                  <input type="text" id="txtMlcType" runat="server" readonly="readonly" style="width: 39%;" />
                                                                <input type="text" id="txtMLCAmount" runat="server" readonly="readonly" style="width: 12%;" />
                                                                Patient Class
                                                                <asp:RadioButton ID="radVVIP" runat="server" Text="VVIP" Font-Bold="True" GroupName="p" />
                                                                <asp:RadioButton ID="radVIP" runat="server" Text="VIP" Font-Bold="True" GroupName="p" />
                                                                <asp:RadioButton ID="radnone" runat="server" Text="none" Font-Bold="True" GroupName="p"
                                                                    Checked="True" />
                                                            </td>
                                                        </tr>
                                                        
                                                        <tr id="TaxReq" runat="server">
                                                <td style="width: 5%" align="right">
                                                </td>
                                                <td style="width: 5%" align="left">
                                                </td>
                                                <td style="width: 7%">
                                                    <div runat="server" id="div16">
                                                    </div>
                                                </td>
                                                <td style="width: 25%">
                                                </td>
                                                <td style="width: 20%"></td>
                                                <td style="width: 15%">
                                                </td>
                                                <td style="width: 5%">
                                                    <div runat="server" id="div19">
                                                    </div>
                                                </td>
                                                <td style="width: 12%">
                                                    <div runat="server" id="div20">
                                                    </div>
                                                </td>
                                                        </tr>
                                            <tr>
                                                <td style="width: 10%">
                                                    <asp:CheckBox ID="chkEmergency" runat="server" Text="Emergency" Font-Bold="True" />
                                                </td>
                                                <td style="width: 18%">
                                                    <img id="imgPhoto" runat="server" style="height: 118px; width: 140px;" />
                                                </td>
                                                <td colspan="6">
                                                    <table>
                                                        <tr>
                                                            <td style="text-align: right; width: 15%">
                                                                <input type="text" id="lblgrossAmt" runat="server" value="Gross Amount" readonly="readonly"
                                                                    style="font-weight: bold; display: inline-block; width: 100%" />
                                                            </td>
                                                            <td style="text-align: left; width: 10%">
                                                                <input type="text" id="lbldisAmt" runat="server" value="Discount Amount" readonly="readonly"
                                                                    style="font-weight: bold;" />
                                                            </td>
                                                            <td style="text-align: left; width: 10%">
                                                                <input type="text" id="lblnetAmt" runat="server" value="Net Amount" readonly="readonly"
                                                                    style="font-weight: bold" />
                                                                                           </td>
                                                                                            <td runat="server" id="divtotaltax" style="text-align: left; width: 10%">
                                                                                            </td>
                                                                                            <td runat="server" id="divtotaltaxtd">
                                                                                            </td>
                                                            <td style="text-align: left; width: 10%">
                                                            </td>
                                                            <td style="text-align: left; width: 10%">
                                                            </td>
                                                            <td style="width: 0%"></td>

                                                            <td style="width: 15%; text-align: left">
                                                                <input type="text" id="lblTotPayable" runat="server" readonly="readonly" style="font-weight: bold;" />
                                                                                    <input type="hidden" id="hidTotPayable" runat="server" />
                                                            </td>
                                                        </tr>
                                                                            <tr id="totrefund" runat="server">
                                                                            </tr>
                                                                            <tr id="Tr2" runat="server">
                                                                            </tr>


                                                                        </table>
                                                                       
                                                                        <input type="hidden" id="hdnreason" runat="server" />
                                                                        <input type="hidden" id="hdnauthcode" runat="server" />
                                                </td>
                                            </tr>
                                            <tr>
                                                <td style="width: 10%">
                                                    <asp:CheckBox ID="chkInsurance" runat="server" Text="Insurance" Font-Bold="True"
                                                        Width="9%" />
                                                </td>
                                                <td style="width: 7%">
                                                    <asp:CheckBox ID="chkMLC" runat="server" Text="MLC" Font-Bold="True" Width="7%" />
                                                </td>
                                                <td style="width: 12%">
                                                    <span id="lblresno" runat="server" style="display: inline-block; width: 12%; font-weight: bold; color: Crimson;">Reference no:</span>
                                                            </td>
                                                            <td>
                                                                <input type="text" id="txtHomePhone" runat="server" style="width: 45%;" />
                                                </td>
                                                <td style="width: 5%">
                                                    <asp:CheckBox ID="chkNAEmail" runat="server" Text="NA" Font-Bold="True" Width="40%" />
                                                </td>
                                                <td style="width: 15%">
                                                    <input type="text" id="txtEmail" runat="server" style="width: 100%;" />
                                                </td>
                                                <td style="width: 11%">Fax
                                                    <input type="text" id="txtFax" runat="server" style="width: 37%;" />
                                                </td>
                                                <td style="width: 20%">Ref.Source
                                                    <input type="text" id="txtschemval" runat="server" style="width: 74%;" />
                                                                <input type="hidden" id="hdnschemecode" runat="server" />
                                                                <input type="hidden" id="hdnschemeChanged" runat="server" />
                                                                <input type="hidden" id="hdnValidatemaxlimit" runat="server" />
                                                                <input type="hidden" id="hdnValidityDays" runat="server" />
                                                </td>
                                                <td style="width: 21%">Source Info
                                                    <input type="text" id="txtSourceInfo" runat="server" style="width: 75%;" />
                                                                <input type="hidden" id="hidSourceInfo" runat="server" />
                                                </td>
                                                <td style="width: 12%">Agent
                                                    <input type="text" id="txtAgent" runat="server" style="font-weight: bold; width: 60%;" />
                                                                <input type="hidden" id="hidAgent" runat="server" />
                                                </td>
                                                <td style="width: 4%">
                                                    <asp:CheckBox ID="chkStaff" runat="server" Text="isStaff" Font-Bold="True" Width="50%" />
                                                            </td>
                                                            <td>
                                                                <input type="text" id="txtStaff" runat="server" style="font-weight: bold; width: 85%;" />
                                                                <input type="hidden" id="hidStaff" runat="server" />
                                                </td>
                                                <td style="width: 5%">Ref.By
                                                    <select id="cmbrefdoctor" runat="server">
                                                        <option></option>
                                                    </select>
                                                </td>
                                            </tr>
                                                        <tr id="notUAE1" runat="server" style="width: 0%">
                                                        </tr>
                                                        <tr id="notUAE2" runat="server" style="width: 0%">
                                                        </tr>
                                            <tr>
                                                <td style="width: 7%">
                                                </td>
                                                <td style="width: 20%">Remarks
                                                    <input type="text" id="txtRemarks" runat="server" placeholder="Remarks" style="width: 100%; font-weight: bold;" />
                                                            </td>
                                                        </tr>
                                                    </table>
                                                    <input type="hidden" id="hfmhcode" runat="server" />
                                                    <input type="hidden" id="hfoucode" runat="server" />
                                                    <input type="hidden" id="hfDoCode" runat="server" />
                                                    <input type="hidden" id="hfDPshortcode" runat="server" />
                                                    <input type="hidden" id="hfDoCname" runat="server" />
                                                    <input type="hidden" id="hfopdcCode" runat="server" />
                                                    <input type="hidden" id="hidHmspath" runat="server" />

                                                    <input type="hidden" id="hfDocDate" runat="server" />
                                                    <input type="hidden" id="hfSessionCode" runat="server" />
                                                    <input type="hidden" id="hfSerialNo" runat="server" />
                                                    <input type="hidden" id="hfStandby" runat="server" />
                                                    <input type="hidden" id="hfConsultFee" runat="server" />
                                                    <input type="hidden" id="hfuserCode" runat="server" />
                                                    <input type="hidden" id="hidSearchValues" runat="server" />
                                                    <input type="hidden" id="hfBLCode" runat="server" />
                                                    <input type="hidden" id="hdnarcancel" runat="server" />
                                                    <input type="hidden" id="hdDayCloseStatus" runat="server" />
                                                    <input type="hidden" id="hfPatientID" runat="server" />
                                                    <input type="hidden" id="hfregpdcode" runat="server" />
                                                    <input type="hidden" id="hfconpdcode" runat="server" />
                                                    <input type="hidden" id="hfrenpdcode" runat="server" />
                                                    <input type="hidden" id="hfadvpdcode" runat="server" />
                                                    <input type="hidden" id="hfmlcpdcode" runat="server" />
                                                    <input type="hidden" id="hfsplpdcode" runat="server" />
                                                    <input type="hidden" id="hidDacode" runat="server" />
                                                    <input type="hidden" id="hidDccode" runat="server" />
                                                    <input type="hidden" id="hdnrpcslno" runat="server" />
                                                    <input type="hidden" id="hfmenu" runat="server" />

                                                    <input type="hidden" id="hfIsInsurance" runat="server" />
                                                    <input type="hidden" id="hidregfee" runat="server" />
                                                    <input type="hidden" id="hfvisitno" runat="server" />
                                                    <input type="hidden" id="hfpagename" runat="server" />
                                                    <input type="hidden" id="hfpendingvisitdocode" runat="server" />
                                                    <input type="hidden" id="hfpendingvisitdoname" runat="server" />
                                                    <input type="hidden" id="hfInsuranceNo" runat="server" />
                                                    <input type="hidden" id="hfschemes" runat="server" />
                                                    <input type="hidden" id="hfconfirm" runat="server" />
                                                    <input type="hidden" id="hfblockstatus" runat="server" />
                                                    <input type="hidden" id="hidconsfeeright" runat="server" />
                                                    <input type="hidden" id="hidconsldays" runat="server" />
                                                    <input type="hidden" id="hdnvisitslno" runat="server" />
                                                    <input type="hidden" id="hdnvisitslnouniq" runat="server" />
                                                    <input type="hidden" id="hdIsdoctor" runat="server" />
                                                    <input type="hidden" id="hdnptcent" runat="server" />
                                                    <input type="hidden" id="hdIsBarcodePrint" runat="server" />
                                                    <input type="hidden" id="hdCardPrint" runat="server" />
                                                    <input type="hidden" id="hidregdacode" runat="server" />
                                                      <input type="hidden" id="hidCitizenAge" value="0" runat="server" />
                                                       <input type="hidden" id="hidVisitalertYear" value="0" runat="server" />
                                                     <input type="hidden" id="hidforeignsccode" value="0" runat="server" />
                                                     <input type="hidden" id="hidopdocvisit" value="0" runat="server" />
                                                        <input type="hidden" id="hidinspaymode" runat="server" value="0" />
                                                     <input type="hidden" id="hidactfeedslno" runat="server" value="0" />
                                                     <input type="hidden" id="hidsencitizen_ptcode" runat="server" value="0" />
                                                    <input type="hidden" id="hidregdccode" runat="server" value="0" />
                                                    <input type="hidden" id="hidVrqSlNo" runat="server" />
                                                    <input type="hidden" id="hidonlvld" runat="server" />
                                                    <input type="hidden" id="hidCash" runat="server" />
                                                    <input type="hidden" id="hidCredit" runat="server" />
                                                    <input type="hidden" id="hidPatientRecord" runat="server" />
                                                    <input type="hidden" id="hidtopup" runat="server" />
                                                    <input type="hidden" id="hidMinPatDOB" runat="server" value="0" />
                                                    <input type="hidden" id="hidpatinfofromcardreader" runat="server" value="0" />
                                                    <input type="hidden" id="hdnBlockVisitLeave" runat="server" value="0" />
                                                    <input type="hidden" id="hidonlvldtop" runat="server" value="0" />
                                                    <input type="button" id="btDoctor" runat="server" class="btn" style="float:left; margin-bottom:2px;margin-left:1%" value="Doctor Pricing Preview" onclick="getConsultaionFee('NEW','_btDoctor')" />
                                                    <input type="button" id="btEIDAimg" runat="server" class="btn AllowOnReadPatinfobyCardRreder" style="float:left; margin-bottom:2px;margin-left:1%" value="Getting ID Info..." onclick="GetEIDAImage_BptnCode();" disabled="disabled" />
                                                    <input type="button" id="btSession" runat="server" class="btn" style="float:left; margin-bottom:2px; margin-left:1%" value="Session Manager" data-icon="search" onclick="OpenDivLinkwithValidate();" />
                                                    <input type="hidden" runat="server" id="hdnedit" value="0" />
                                                    <input type="hidden" id="hdnpatientdupli" value="" runat="server" />
                                                    <input type="hidden" id="hidMessage" value="" runat="server" />
                                                    <input type="hidden" id="hidPatientEditing" value="" runat="server" />
                                                    <input type="hidden" id="hidTaxchange" value="" runat="server" />

                                                    <input type="button" id="btnschemecunslt" runat="server" value="Scheme Based Consultation"
                                                        class="btn" style="float: left; margin-bottom:2px; margin-left:1%;" />                                                    
                                                    <input type="button" id="btnPatientType" runat="server" value="Change Patient Type"
                                                        class="btn" style="float: left; margin-bottom:2px; margin-left:1%" />      
                                                    <input type="button" id="btAttachDoc" runat="server" value="Attach Document"
                                                        class="btn" style="float: left; margin-bottom:2px; margin-left:1%;background-color:orangered" />         
                                                    <input type="hidden" id="hidShowKioskReg" runat="server" />   
                                                    <input type="hidden" id="hdnSplFeeBasedConsFee" runat="server" />  
                                                    <input type="hidden" id="hdnManualRefDr" runat="server" /> 
                                                    <input type="hidden" id="hdnInsDeptpaymode" runat="server" />
                                    <div id="Div2" style="width: 100%; padding-bottom: 0.5%;">
                                        <table style="width: 100%">
                                            <tr>
                                                <td class="fltR" id="regbtRelease">
                                                    <span id="userdislimitLBL" runat="server" style="color: black; font-size: x-large;"></span>
                                                </td>
                                                <td style="text-align:right;"> <span id="lblprioritytokn" runat="server"></span>
                                                    <span id="lblmsgsearch" runat="server" style="font-weight: bold; color: Green; font-size: 20px;"></span>
                                                </td>
                                            </tr>
                                        </table>
                                            <div id="folderRegList" title="Patients of same visitdate" class="RegListing">
                                                <asp:Repeater ID="RptRegistration" runat="server">
                                                </asp:Repeater>

                                        </div>

                                        <span id="Label2" runat="server" style="display: inline-block; width: 7%; text-align: right; font-weight: bold; font-size: medium; color: Crimson;">Rights limit</span>
                                        <span id="lbldisclimit" runat="server" style="color: black; font-weight: bold;"></span>
                                        <span id="Label3" runat="server" style="display: inline-block; width: 7%; text-align: right; font-weight: bold; font-size: medium; color: Crimson;">Payment limit</span>
                                        <input type="hidden" id="hiddisclimit" runat="server" />
                                    </div>
                                    <!--- End of LeftDiv ----->
                                </div>
                                <!-- Tab 1 Contents -->
                                <div id="tab_1_contents" runat="server">
                                </div>
                                <!-- Tab 2 Contents -->
                                <div id="tab_2_contents" runat="server">
                                </div>
                                <!-- Tab 3 Contents -->
                                <div id="tab_3_contents" class="tab_contents" >
                                    <div style="width: 50%">
                                        <span id="btnInsurence" runat="server" class="btn" title="Click to view insurance details and offer discount."
                                            onclick="return fnShowInsurence(1);$('#mainNavBar').hide();">Show Insurence</span>
                                        <input type="button" id="btnAddInsu" runat="server" title="You can change insurance from this button."
                                            value="Add / Change" onclick="return fnLoadInsTemp();$('#mainNavBar').hide();"
                                            class="btn" />
                                        <div id="divDIsplay" runat="server" style="display: none; text-align: center">
                                            <div style="color: #2e6fb7; width: 100%; text-align: center; font-family: arial;
                                                font-size: 20px; color: Red">
                                                Please select authorization status</div>
                                            <br />
                                        </div>
                                                <asp:Button ID="btnLoadInsTemp" runat="server" Text="Accept and select insurance"
                                                    OnClientClick="return ShowSchemeDoc();$('#mainNavBar').hide();" CssClass="btn" Style="display: none" />
                                                <input type="button" id="btnBindInsurance" runat="server" class="btn" style="display: none" />
                                                <asp:HiddenField ID="hidInsCode" runat="server" />
                                        <asp:GridView ID="grdInsurance" AutoGenerateColumns="false" runat="server" HorizontalAlign="Center"
                                            CssClass="mygrid" Style="display: none">
                                            <Columns>
                                            </Columns>
                                        </asp:GridView>
                                        <table width="100%">
                                            <tr>
                                                <td valign="top">
                                                <div id="divInsurance1" runat="server">
                                                </div>
                                            </td>
                                            <td width="100%" valign="top">
                                                <div id="divInsurance2" runat="server">
                                                </div>
                                                </td>
                                            </tr>
                                        </table>
                                                <input type="hidden" id="hidInsurance" runat="server" value="0" />
                                                <input type="hidden" id="hidNewIns" runat="server" value="0" />
                                                <input type="hidden" id="hidActCredit" runat="server" />
                                                <input type="submit" id="Submit1" value="Refund" runat="server" style="display: none" />
                                                <input type="hidden" id="Hidden1" value="" runat="server" />
                                                <input type="button" id="btDeletePatient" style="display: none" runat="server" />
                                                <input type="button" id="btPatientSearch" style="display: none" runat="server" />
                                                <input type="button" id="btReloadPatientData" style="display: none" runat="server" />
                                                <input type="button" id="btbindinsurancegrid" style="display: none" runat="server" />
                                                <input type="button" id="crosscnlBTN" style="display: none" runat="server" />
                                                <input type="button" id="btSex" style="display: none" runat="server" />
                                                <input type="button" id="btTitle" style="display: none" runat="server" />
                                                <input type="button" id="btnPolicyDetails" class="btn" runat="server" value="Policy Details" onclick="PolicyDetailBtnClick()" />
                                                <input type="button" id="btnorgcredit" class="btn" runat="server" value="Normal" onclick="showorgcreditinfo()" />
                                                <input type="button" id="btncreditlmit" class="btn" runat="server" value="Credit" onclick="showpatientcredit()" />
                                                  <input type="button" id="btnSchemeDoctor" runat="server" value="Schemed Doctors" onclick="SchemeClick('_btnSchemeDoctor')" />
                                        <table width="100%">
                                            <tr>
                                                <td valign="top">
                                                    <div id="div4" runat="server" class="tsliderbottom">
                                                    </div>
                                                </td>
                                                <td width="49%" valign="top">
                                                    <div id="div5" runat="server">
                                                    </div>
                                                    <input type="button" id="addtopupBTN" runat="server" class="btn" style="float:left; margin-bottom:2px" value="Show Top up" onclick="showTopup()" />
                                                    <input type="button" id="cleartopupBTN" runat="server" class="btn" style="float:left; margin-bottom:2px" value="Clear Top up" onclick="clearTopup()" />
                                                </td>
                                            </tr>
                                        </table>
                                        <input type="button" id="btnPolicyDetailstop" class="btn" runat="server" value="Policy Details" />
                                        <input type="hidden" id="hidOPMaxLimittop" runat="server" />
                                        <input type="hidden" id="hidCoPayPertop" runat="server" />
                                        <input type="hidden" id="hidCoPayProcPertop" runat="server" />
                                        <input type="hidden" id="hidCoPayPerCellingtop" runat="server" />
                                        <input type="hidden" id="hidDeductConsultPertop" runat="server" />
                                        <input type="hidden" id="hidDeductProcPertop" runat="server" />
                                        <input type="hidden" id="hidDedAmtConsulttop" runat="server" />
                                        <input type="hidden" id="hidDedAmtProctop" runat="server" />
                                        <input type="hidden" id="hidcopaypharperstop" runat="server" />
                                        <input type="hidden" id="hidSchemeCodetop" runat="server" />
                                        <input type="hidden" id="hidCoPayGrosstop" runat="server" />
                                        <input type="hidden" id="hidCOPERBASEDONtop" runat="server" />
                                        <input type="hidden" id="hidInsTypetop" runat="server" />
                                        <input type="hidden" id="hdnlastvisit" runat="server" />
                                    </div>



                                </div>

                                <div id="tab_4_contents" class="tab_contents">

                                    <asp:Repeater ID="rptdocuments" runat="server">
                                    </asp:Repeater>
                                
                                    <div id="divstafftoken" style="padding-top: 0.5%">
                                        <table style="width: 100%">
                                            <tr style="width: 100%">
                                                <td style="width: 4%">Token
                                                </td>
                                                <td style="width: 40%">
                                                    <asp:CheckBoxList ID="chktoken" runat="server" RepeatDirection="Horizontal">
                                                    </asp:CheckBoxList>
                                                </td>
                                                <td style="width: 20%">
                                                    <span id="lblStaffCompany" runat="server" style="color: Green; font-weight: bold;"></span>
                                                </td>
                                                <td style="width: 37%">Ref. Doctor
                                                </td>
                                                <td>
                                                    <div style="float: right; width: 100%">
                                                        <asp:TextBox ID="txtStaffCode" runat="server"></asp:TextBox>
                                                <input type="hidden" id="hidScCode" value="" runat="server" />
                                                <input type="hidden" id="hidSccDesc" value="" runat="server" />
                                                    </div>
                                                </td>
                                                <td style="width: 6%">Staff Age
                                                </td>
                                                <td style="width: 9%">
                                                    <asp:TextBox ID="txtStaffAge" runat="server" Height="19px" TextMode="MultiLine" Width="98%"></asp:TextBox>
                                                </td>
                                                <td style="width: 6%">Name
                                                </td>
                                                <td style="width: 9%">
                                                    <asp:TextBox ID="txtStaffName" runat="server" Height="19px" ReadOnly="true" TextMode="MultiLine"
                                                        Width="98%"></asp:TextBox>
                                                </td>
                                                <td style="width: 5%">Doj
                                                </td>
                                                <td style="width: 8%">
                                                    <asp:TextBox ID="txtStaffDoj" runat="server" Height="19px" ReadOnly="true" TextMode="MultiLine"
                                                        Width="98%"></asp:TextBox>
                                                </td>
                                                <td style="width: 9%">Designation
                                                </td>
                                                <td style="width: 8%">
                                                    <asp:TextBox ID="txtStaffDesignation" runat="server" Height="19px" ReadOnly="true"
                                                        TextMode="MultiLine" Width="98%"></asp:TextBox>
                                                </td>
                                                <td style="width: 9%">Department
                                                </td>
                                                <td style="width: 8%">
                                                    <asp:TextBox ID="txtStaffDepartment" runat="server" Height="19px" ReadOnly="true"
                                                        TextMode="MultiLine" Width="98%"></asp:TextBox>
                                                </td>
                                            </tr>
                                        </table>
                                    </div>
                                   
                                    <div id="splauth" style="padding-top: 1%">
                                        <asp:TextBox ID="txtreason" runat="server" TextMode="MultiLine" Placeholder="Description"
                                            Width="49%" Font-Bold="True" Height="30px" MaxLength="1000" onkeyup="discriptioncheck()"></asp:TextBox>
                                        <asp:DropDownList ID="DdlAuthority" runat="server" Width="11%">
                                            <asp:ListItem>-Select User-</asp:ListItem>
                                            <asp:ListItem>Inspection</asp:ListItem>
                                            <asp:ListItem>Management</asp:ListItem>
                                            <asp:ListItem>Marketing</asp:ListItem>
                                            <asp:ListItem>Administration</asp:ListItem>
                                        </asp:DropDownList>
                                    </div>
                                    <div id="insureddetails" style="padding-bottom: 1%">
                                        <table id="InsuredTable" width="100%" cellspacing="0" style="background-color: #FFFCFF">
                                            <tr>
                                                <td style="width: 2%">
                                <span id="lblinsdate" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td>Time
                            </td>
                            <td>
                                <span id="lbltime" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td width="20%">Patient No
                            </td>
                            <td>
                                <span id="lblpatientno" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td>DOB
                            </td>
                            <td>
                                <span id="lbldob" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td>Patient Name
                            </td>
                            <td>
                                <span id="lblpatientname" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td>Policy/Card No
                            </td>
                            <td>
                                <span id="lblpolicyno" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td>Insurance
                            </td>
                            <td>
                                <span id="lblinsurance" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td>Policy
                            </td>
                            <td>
                                <span id="lblpolicy" runat="server" style="font-weight: bold;"></span>
                                                </td>
                                                <td>Status
                                                </td>
                                                <td>
                                <span id="lblstatus" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">Beneficiary Name
                            </td>
                            <td>
                                <span id="lblbeneficiaryname" runat="server" style="font-weight: bold;"></span>
                                                </td>
                                                <td>
                                <span id="lblcard" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">DOB
                            </td>
                            <td>
                                <span id="lblldob" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td width="20%">Gender
                            </td>
                            <td>
                                <span id="lblgender" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">Telephone Number
                            </td>
                            <td>
                                <span id="lbltelephone" runat="server" style="font-weight: bold;"></span>
                                                </td>
                                                
                                                 <td colspan="11">
                                                <td width="22%">
                                <span id="lblpolicyholder" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">Policy/Card No
                            </td>
                            <td>
                                <span id="lblpolicynumber" runat="server" style="font-weight: bold;"></span>

                                                </td>
                                                <td>
                                <span id="lblvalidfrom" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">Validity To
                            </td>
                            <td>
                                <span id="lblvalidto" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td width="20%">Deductible
                            </td>
                            <td>
                                <span id="lbldeductible" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">Copart
                            </td>
                            <td>
                                <span id="lblcopart" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td width="20%">Limit
                            </td>
                            <td>
                                <span id="lbllimit" runat="server" style="font-weight: bold;"></span>
                            </td>
                            <td width="20%">Consultation
                            </td>
                            <td>
                                <span id="lblconsultation" runat="server" style="font-weight: bold;"></span>
                            </td>
                        </tr>
                        <tr>
                            <td width="20%">Pharmacy
                            </td>
                            <td>
                                <span id="lblpharmacy" runat="server" style="font-weight: bold;"></span>
                                                </td>
                                                <td style="width: 56%"></td>
                                        </table>
                                    </div>


                                    <asp:Repeater ID="rptPatientDetails" runat="server">
                                    </asp:Repeater>
                                    

                                    <div id="addrLink" style="display:none;">
                                        
                                        <table width="100%" style="background-color: #FAF7FF">
                                            <tr style="background-color: #DBE9F4">
                                            </tr>
                                            <tr>
                                               <td style="padding-left: 2%">
                                    <input type="text" id="txtaddrss1" runat="server" style="width: 324px;" disabled="disabled" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddrss2" runat="server" style="width: 324px" disabled="disabled" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddrss3" runat="server" style="width: 324px" disabled="disabled" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddrss4" runat="server" style="width: 324px" disabled="disabled" />
                                                </td>
                                                
                                            </tr>
                                            <tr>
                                               <td style="width: 32%">Phone&nbsp;
                                                    <input type="text" id="txtptphone" style="width: 115px" runat="server" disabled="disabled" />
                                                </td>
                                               
                                           
                                                <td style="width: 12%">P.O Box
                                                    <input type="text" id="txtptpin" style="width: 80px" runat="server" disabled="disabled" /></td>
                                            </tr>
                                        </table>
                                      
                                    </div>

                                   
                                    <asp:Repeater ID="rptLastFee" runat="server">
                                    </asp:Repeater>
                                  
                                    <div id="divLastFee">
                                        <table width="100%" style="background-color: gainsboro;">
                                            <tr>
                                                <td style="width: 30%">
                                                    <asp:TextBox ID="txtservic" ForeColor="Red" Font-Bold="true" Style="background-color: gray; width: 90%;"
                                                        runat="server" ReadOnly="true"></asp:TextBox>
                            </td>
                            <td style="width:10%">
                                <asp:Label ID="Label1" Text="Display Amount" runat="server" Font-Bold="True" ForeColor="Green"></asp:Label>
                            </td>
                            <td style="width:5%">
                                <asp:CheckBox ID="chkstart" runat="server" Checked="true" />
                            </td>
                            <td style="width:38%">
                                <input type="button" id="btnshow" runat="server" class="btn" data-icon="search" value="Show" onclick="fnBindLastFees('0')" />
                                                </td>
                                                <td style="width: 17%">
                                                    <input type="text" id="txtPtName" runat="server" style="width: 98%;" readonly="readonly" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddr1" style="width: 324px;" runat="server" readonly="readonly" />

                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddr2" style="width: 324px;" runat="server" readonly="readonly" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddr3" style="width: 324px" runat="server" readonly="readonly" />
                                </td>
                            </tr>
                            <tr>
                                <td>
                                    <input type="text" id="txtaddr4" style="width: 324px;" runat="server" readonly="readonly" />
                                                </td>
                                            </tr>
                                            <tr>
                                                <td style="width: 32%">Phone&nbsp;
                                                    <input type="text" id="txtphone" runat="server" style="width: 115px;" readonly="readonly" />
                                                </td>
                                                <td style="width: 30%">P.O Box
                                                    <input type="text" id="txtservpin" runat="server" style="width: 80px" readonly="readonly" />
                                                </td>
                                                <td style="width: 38%">
                                            </tr>
                                            <tr>
                                                <td colspan="10" align="right">
                                                    <input type="button" id="btnServiceLoad" runat="server" value="enter load"
                                                        style="color: WhiteSmoke; background: green; float: right; border: green" />
                <input type="hidden" runat="server" id="hdServicePtno" />
                <div style="background-color: aliceblue" id="DivLinkPatient" runat="server">
                </div>
                                                </td>
                                            </tr>
                                        </table>
                                    </div>
                                    <div style="background-color: aliceblue">
                                        <asp:LinkButton ID="btnlastvisit" runat="server" Text="Last Visit" ForeColor="Green"
                                            Font-Bold="true" Font-Underline="true">
                                        </asp:LinkButton>&nbsp;
                    <asp:LinkButton ID="btnadvncbook" runat="server" Text="Advanced Booking" ForeColor="Green"
                        Font-Bold="true" Font-Underline="true">
                    </asp:LinkButton>&nbsp;
                    <asp:LinkButton ID="btnlnkdpatient" runat="server" Text="Dependent Patients" ForeColor="Green"
                        Font-Bold="true" Font-Underline="true">
                    </asp:LinkButton>&nbsp;
                       <asp:LinkButton ID="btnKioskRegistration" runat="server" Text="Kiosk Registrations"
                           Style="display: none" ForeColor="Green" Font-Bold="true" Font-Underline="true">
                    </asp:LinkButton>&nbsp;
                    <a id="btnservicewise" runat="server" style="color: Green; font-weight: bold; text-decoration: underline;">Service Wise</a>
                    <input type="button" id="btnAdvanceBooking" runat="server" value="Advance Booking"
                        style="color: Green; font-weight: bold; text-decoration: underline; display: none" />
                    <asp:LinkButton ID="btnAdvance" runat="server" Text="Advance" ForeColor="Green"
                        Font-Bold="true" Font-Underline="true">
                    </asp:LinkButton>&nbsp;
                        <input type="button" id="btlinked" runat="server" value="Linked Patients" onclick="bindlinkpatient();" class="btn" style="display:none" />
                        <input type="button" id="btPtAdvance" runat="server" onclick="getdepositamt(document.getElementById('ptno').value,'','ADVANCE');" class="btn" visible="false"
                            value="Patient Advance" style="background-color: #54c219" />
                        <input type="button" id="btBindRegAdv" runat="server" onclick="bindReg();" class="btn" visible="false"
                            value="Ok >>" style="background-color: #54c219" />
                        <input type="button" id="btservice" runat="server" visible="false" onclick="bindservices('1');"
                            class="btn" style="background-color: #54c219" value="Services >>" />
                          <input type="button" id="btnKioskReg" value="Fetch Documents" onclick="FetchKioskDocs('Patient Documents',1);" class="btn" runat="server" style="background-color:brown !important; height:38px; border-radius:0px;padding-top:8px;" visible="false" />
                          <input type="button" id="btAmount" runat="server" value="Amount" onclick="" class="btn" style="display:none; background-color: #54c219" />
                              <input type="button" id="btValidate" runat="server" visible="false" value="Validate" onclick="validateKioskReg();"
                                  class="btn" style="background-color: #54c219" />
                          <input type="hidden" id="hidKioskRegNo" runat="server" enableviewstate="false" value="0" />
                            <input type="hidden" id="hidKioskSigned" runat="server" enableviewstate="false" value="0" />
                             <input type="hidden" id="hidKioskSigFileName" runat="server" enableviewstate="false" value="0" />
                              <input type="hidden" id="hidAppPatName" runat="server" enableviewstate="false" value="0" />
                              <input type="hidden" id="hidadvance" runat="server" value="0" />
                                 <input type="hidden" id="hidOrgAdvance" runat="server" value="0" />
                    </div>


                    <a id="EIDABtn" class="fltR btn btn-labeled" runat="server" style="display: none; width: 8%"
                        data-icon="Add" onclick="onclick_EIDBtn();" title="Emirates ID">EID</a>
                    <asp:Button ID="btDelete" ToolTip="Delete" CssClass="fltR btn btn-warning" runat="server"
                        PostBackUrl="#" Text="" Style="display: none; vertical-align: middle" />
                    <asp:Button ID="divimgSearch" runat="server" Visible="false" />
                    <asp:Button ID="btnPrint" runat="server" OnClientClick="showreceipt();return false;"
                        CssClass="imgbtnsize" BackColor="Transparent" />
                    <input type="button" id="btnadvsav" class="btn btn-primary"
                        runat="server" onclick="bindadvance('2','I',document.getElementById('ptno').value,document.getElementById('amntadvbook').value,document.getElementById('hidadvance').value);"
                        visible="false" value="Save Advance" style="background-color: #54c219" />
                    <input type="button" id="btnClaimPrint" class="btn" runat="server" visible="false"
                        onclick="claimview()" value="View / Print Claim " />
                    <input type="button" id="btnPatientPrint" class="btn" runat="server" visible="false"
                        onclick="registrationprint();" value="Print Form " />
                    <input type="submit" id="btnRegistration" runat="server" onclick="return Validatedata();"
                        class="btn btn-labeled btn-success" data-icon="save" value="Registration"
                        title="Register Patient.." />
                    <input type="button" id="btnreg" runat="server" class="btn" style="width: 100px;display:none" data-icon="save" value="Registration" onclick="return validateTitle();" />
                        <input type="button" id="btnCancel" runat="server" class="btn btn-warning" data-icon="remove"
                            value="Cancel" onclick="ValidateClose('C')" />
                    <input type="submit" id="btnRegClose" runat="server" onclick="CloseClick('C')" class="btn"
                        data-icon="remove" value="Close" />
                    <div class="clear"></div>

                </div>
                <input type="submit" id="btnCloseImgUpload" runat="server" class="btn btn-warning" style="display: none"
                    data-icon="remove" value="Close" onclick="divclose();" />
                            </div>
                            

                            <div style="z-index: 9999; clear: both;">
                                <table id="tblamount" width="95%" border="1" style="alignment-adjust: central; font-size: 12px;
                                    margin-left: 2.5%; background-color: #fff;">
                                    <tr>
                            <td runat="server" colspan="6" style="text-align: center;">Amounts
                            </td>
                            <td runat="server" colspan="3" style="text-align: center;">Tax
                                        </td>
                                    </tr>
                                    <tr style="background-color: #848ba2; color: White">
                                        <td rowspan="2" width="12%">Head-code
                                        </td>
                                        <td rowspan="2" style="text-align: center; width: 8%">Tax
                                                <br/>
                                                ID
                                         </td>
                                        <td rowspan="2" style="text-align: center; width: 13%">Tax
                                                <br />
                                                Amount
                                         </td>
                                        <td rowspan="2" style="text-align: center; width: 12%">Authorisation
                                        </td>
                                        <td rowspan="2" style="text-align: center; width: 8%">Category
                                        </td>
                                    </tr>
                                    <tr style="background-color: #848ba2; color: White">
                                        <td style="text-align: center">Amount
                                        </td>
                                        <td style="text-align: center">Disc %
                                        </td>
                                        <td style="text-align: center">Disc Amount
                                        </td>
                                        <td style="text-align: center">Net Amount
                                        </td>
                                        <td style="text-align: center">Code
                                        </td>
                                        <td style="text-align: center">%
                                        </td>
                                    </tr>
                                    <tr>
                                        <td>Consultation
                                        </td>
                                        <td style="text-align: right">
                                <input type="text" id="amntconsultation" runat="server" value="0" style="width: 85%; text-align: right"
                                    readonly="readonly" />
                            </td>
                            <td style="text-align: right">
                                <input type="text" id="disperconsultation" runat="server" value="0" style="width: 50%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="disconsultation" runat="server" value="0" style="width: 85%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="netconsultation" runat="server" value="0" style="width: 90%; text-align: right" /></td>
                            <td style="text-align: left" class="TaxDisc">
                                <input type="text" id="TaxheadCons" runat="server" value="0" style="width: 55%; text-align: right" />
                                <input type="hidden" id="hidConheadtxcode" runat="server" />
                                <input type="hidden" id="hidConheadtxper" runat="server" />
                            </td>
                            <td style="text-align: right" class="TaxDisc">
                                <input type="text" id="Taxconsultation" runat="server" value="0" style="width: 95%; text-align: right" /></td>
                            <td style="text-align: center;">
                                <select id="cmbauthconsultation" runat="server" style="width: 95%">
                                </select>
                            </td>
                            <td style="text-align: center;">
                                <select id="cmbcatgconsultation" runat="server" style="width: 95%">
                                </select>
                            </td>
                            <td style="text-align: right">
                                <input type="text" id="deductconsultation" runat="server" value="0" style="width: 69%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="copyperconsultation" runat="server" value="0" style="width: 92%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="copyconsultation" runat="server" value="0" style="width: 85%; text-align: right" /></td>
                        </tr>
                        <tr>
                            <td>Appointment</td>
                            <td style="text-align: right">
                                <input type="text" id="amntadvbook" runat="server" value="0" style="width: 85%; text-align: right"
                                    readonly="readonly" /></td>
                            <td style="text-align: right">
                                <input type="text" id="disperadvbook" runat="server" value="0" style="width: 50%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="disadvbook" runat="server" value="0" style="width: 85%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="netadvbook" runat="server" value="0" style="width: 90%; text-align: right" /></td>
                            <td style="text-align: left" class="TaxDisc">
                                <input type="text" id="TaxheadAdv" runat="server" value="0" style="width: 55%; text-align: right" />
                                <input type="hidden" id="hidAdvheadtxcode" runat="server" />
                                <input type="hidden" id="hidAdvheadtxper" runat="server" />
                            </td>
                            <td style="text-align: right" class="TaxDisc">
                                <input type="text" id="Taxadvbook" runat="server" value="0" style="width: 95%; text-align: right" /></td>
                            <td style="text-align: center">
                                <select id="cmbauthadvbook" runat="server" style="width: 95%">
                                </select></td>
                            <td style="text-align: center">
                                <select id="cmbcatgadvbook" runat="server" style="width: 95%">
                                </select></td>
                            <td style="text-align: left" colspan="3" rowspan="3">Remarks<br />
                                <textarea id="rpttxtrmrks" runat="server" rows="2" maxlength="2000" style="width: 60%;padding-bottom:1%;padding-right:0.5%!important;"></textarea>
                            </td>
                        </tr>
                        <tr>
                            <td>Special Fee</td>
                            <td style="text-align: right">
                                <input type="text" id="amntsplfee" runat="server" value="0" style="width: 85%; text-align: right"
                                    readonly="readonly" /></td>
                            <td style="text-align: right">
                                <input type="text" id="dispersplfee" runat="server" value="0" style="width: 50%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="dissplfee" runat="server" value="0" style="width: 85%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="netsplfee" runat="server" value="0" style="width: 90%; text-align: right" /></td>
                            <td style="text-align: left" class="TaxDisc">
                                <input type="text" id="TaxheadSpl" runat="server" value="0" style="width: 55%; text-align: right" />
                                <input type="hidden" id="hidSplheadtxcode" runat="server" />
                                <input type="hidden" id="hidSplheadtxper" runat="server" />
                            </td>
                            <td style="text-align: right" class="TaxDisc">
                                <input type="text" id="TaxSplfee" runat="server" value="0" style="width: 95%; text-align: right" /></td>
                            <td style="text-align: center">
                                <select id="cmbauthsplfee" runat="server" style="width: 95%">
                                </select>
                            </td>
                            <td style="text-align: center">
                                <select id="cmbcatgsplfee" runat="server" style="width: 95%">
                                </select>
                            </td>
                        </tr>
                        <tr>
                            <td>Registration</td>
                            <td style="text-align: right">
                                <input type="text" id="amntreg" runat="server" value="0" style="width: 85%; text-align: right"
                                    readonly="readonly" /></td>
                            <td style="text-align: right">
                                <input type="text" id="disperreg" runat="server" value="0" style="width: 50%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="disreg" runat="server" value="0" style="width: 85%; text-align: right" /></td>
                            <td style="text-align: right">
                                <input type="text" id="netreg" runat="server" value="0" style="width: 90%; text-align: right" /></td>
                            <td style="text-align: left" class="TaxDisc">
                                <input type="text" id="Taxheadreg" runat="server" value="0" style="width: 55%; text-align: right" />
                                <input type="hidden" id="hidRegheadtxcode" runat="server" />
                                <input type="hidden" id="hidRegheadtxper" runat="server" />
                            </td>
                            <td style="text-align: right" class="TaxDisc">
                                <input type="text" id="Taxreg" runat="server" value="0" style="width: 95%; text-align: right" /></td>
                            <td style="text-align: center">
                                <select id="cmbauthreg" runat="server" style="width: 95%">
                                </select>
                            </td>
                            <td style="text-align: center">
                                <select id="cmbcatgreg" runat="server" style="width: 95%">
                                </select>
                            </td>
                        </tr>
                        <tr>
                            <td>MLC Fee</td>
                            <td style="text-align: right">
                                <input type="text" id="amntmlc" runat="server" value="0" style="width: 85%; text-align: right"
                                    readonly="readonly" /></td>
                            <td style="text-align: right">
                            <td style="text-align: right">
                            <td style="text-align: right">
                                <input type="text" id="netmlc" runat="server" value="0" style="width: 90%; text-align: right" /></td>
                            <td style="text-align: left" class="TaxDisc">
                                <input type="text" id="Taxheadmlc" runat="server" value="0" style="width: 55%; text-align: right" />
                                <input type="hidden" id="hidMlcheadtxcode" runat="server" />
                                <input type="hidden" id="hidMlcheadtxper" runat="server" />
                            </td>
                            <td style="text-align: right" class="TaxDisc">
                                <input type="text" id="Taxmlc" runat="server" value="0" style="width: 95%; text-align: right" />
                                        </td>
                                        <td>
                                        </td>
                                        <td>
                                        </td>
                                    </tr>
                                    <tr style="background-color: antiquewhite">
                                        <td style="font-weight: bold;">Total
                                        </td>
                                        <td>
                                            <input type="text" id="txtTotalAmount" runat="server" value="0" readonly="readonly"
                                                style="font-weight: bold; width: 98%; text-align: right" /></td>
                            <td style="text-align: right">
                            <td style="text-align: right">
                            <td style="text-align: right">
                                <input type="text" id="txtTotalNetamt" runat="server" value="0" readonly="readonly"
                                    style="font-weight: bold; width: 99%; text-align: right" /></td>
                            <td style="text-align: left">
                            <td style="text-align: right" class="TaxDisc">
                                <input type="text" id="txtTotalTaxamt" runat="server" value="0" readonly="readonly"
                                    style="font-weight: bold; width: 95%; text-align: right" />
                                        </td>
                                        <td>
                                        </td>
                                        <td>
                                        </td>
                                        <td>
                                        </td>
                                        <td>
                                        </td>
                                    </tr>
                                </table>
                                <input type="button" id="applyBTN" runat="server" value="Apply" onclick="return applytax();"
                                    class="btn" style="display: table-cell; margin-left: 2.5%; font-size: 12px; margin-top: 3%" />
                <input type="hidden" id="hdnisadv" runat="server" />
                <input type="hidden" id="hidTotalAdvance" runat="server" />
                <input type="hidden" id="hidAdvanceSettle" runat="server" />
                 <input type="button" id="btnAdvanceSplit" runat="server" value="Settlement" onclick="getunusedadvancelist();showamountsplitbox();"
                     class="btn" style="display: none" />
                
                <div id="divadvance" runat="server"></div>
            </ContentTemplate>
                    </asp:UpdatePanel>
                </div>
            </asp:Panel>
          
        </div>

</asp:Content>
