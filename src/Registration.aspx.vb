' Declares the imports, per-request fields and server control references of an ASP.NET Web Forms
' page that implements IRequiresSessionState, so it gets read and write access to session state. A
' new page instance is built for every request, so each field here starts at its type default on
' each postback. A value that must survive between requests has to be kept in session or in one of
' the hidden inputs. A hidden input's Value travels to the browser and comes back on the next
' post.
#Region " Imports "

Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.Web
Imports Cylaza.Mediware.CAS.Core.EventArguments
Imports Cylaza.Mediware.CAS.Domain.CylazaUtils
Imports System.Web.Script.Serialization

#End Region

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region " Web Form Designer Generated Code "

#End Region

#Region " Field Declarations "

    ''' <summary>
    ''' These String fields are Nothing until assigned. Code that calls methods on them before
    ''' assigning them throws a NullReferenceException.
    ''' </summary>
    Private billCounter As String
    Private userCode As String
    ''' <summary>
    ''' As a Date field, billDate holds Date.MinValue (#1/1/0001#) until set. A comparison made
    ''' before assignment therefore sees the earliest possible date.
    ''' </summary>
    Private billDate As Date
    Private decimalCount As Decimal
    Private bt As String

    ''' <summary>
    ''' Class-level Dim is Private in Visual Basic. This field and the ones below are as
    ''' inaccessible from outside the class as the Private fields above.
    ''' </summary>
    Dim _Dtprow As DataRow

    ''' <summary>
    ''' Like billDate, this starts at Date.MinValue on every request.
    ''' </summary>
    Dim PatientrenewalDate As Date
    ''' <summary>
    ''' Each Decimal total starts at 0D on each request. An amount added into one of them, for
    ''' example 0D + 150.75D, gives 150.75D. Nothing added on an earlier postback is carried over.
    ''' </summary>
    Dim totconfee As Decimal
    Dim totconfeedis As Decimal
    Dim totregfee As Decimal
    Dim totregfeedis As Decimal
    Dim totadvfee As Decimal
    Dim totadvfeedis As Decimal
    Dim totSPfee As Decimal
    Dim totSPfeedis As Decimal
    Dim totfee As Decimal
    ''' <summary>
    ''' token starts at 0. The hdntoken hidden input holds a String Value, so any round trip through
    ''' it needs Integer parsing.
    ''' </summary>
    Dim token As Integer

#End Region

#Region "Page Controls"
    ''' <summary>
    ''' Protected fields whose names match runat="server" control IDs in the markup are assigned by
    ''' ASP.NET when the page builds its control tree. WithEvents lets methods attach to their
    ''' events with Handles clauses.
    ''' </summary>
    Protected WithEvents divPatientTitle As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' A page can have only one ScriptManager. UpdatePanel partial rendering and the UpdateProgress
    ''' below depend on it.
    ''' </summary>
    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    ''' <summary>
    ''' UpdateProgress shows its template only while an asynchronous postback is in progress.
    ''' </summary>
    Protected WithEvents updateProgress2 As System.Web.UI.UpdateProgress

    ''' <summary>
    ''' An HtmlInputHidden renders as an input of type hidden. Its Value is always a String, so
    ''' numbers or dates kept in it must be formatted and parsed with a consistent culture.
    ''' </summary>
    Protected WithEvents hiddecimalcount As HtmlInputHidden
    Protected WithEvents hidSettlement As HtmlInputHidden
    Protected WithEvents hidPendReq As HtmlInputHidden
    Protected WithEvents hidDiscright As HtmlInputHidden
    Protected WithEvents hidEditDelete As HtmlInputHidden
    Protected WithEvents hidPath As HtmlInputHidden
    Protected WithEvents hidPayroll As HtmlInputHidden
    Protected WithEvents hidStaffCust As HtmlInputHidden
    Protected WithEvents hidStaffCucode As HtmlInputHidden
    Protected WithEvents hdnTaxOnNet As HtmlInputHidden
    Protected WithEvents hdnMHCGST As HtmlInputHidden
    Protected WithEvents hidCrLimit As HtmlInputHidden
    Protected WithEvents hidOrgCredit As HtmlInputHidden
    Protected WithEvents hidCrTodate As HtmlInputHidden
    Protected WithEvents hidAppIndex As HtmlInputHidden
    Protected WithEvents hfswaipeMachineCode As HtmlInputHidden
    Protected WithEvents hidAdvtxcode As HtmlInputHidden
    Protected WithEvents hidSpltxcode As HtmlInputHidden
    Protected WithEvents hidRegtxcode As HtmlInputHidden
    Protected WithEvents hidMlctxcode As HtmlInputHidden
    Protected WithEvents hidAdvtxname As HtmlInputHidden
    Protected WithEvents hidSpltxname As HtmlInputHidden
    Protected WithEvents hidRegtxname As HtmlInputHidden
    Protected WithEvents hidMlctxname As HtmlInputHidden
    Protected WithEvents hidselChk As HtmlInputHidden
    Protected WithEvents hidAdvtaxper As HtmlInputHidden
    Protected WithEvents hidSpltaxper As HtmlInputHidden
    Protected WithEvents hidRegtaxper As HtmlInputHidden
    Protected WithEvents hidMlctaxper As HtmlInputHidden
    Protected WithEvents hidConTaxper As HtmlInputHidden
    Protected WithEvents hidAdvtaxsplitper As HtmlInputHidden
    Protected WithEvents hidSpltaxsplitper As HtmlInputHidden
    Protected WithEvents hidRegtaxsplitper As HtmlInputHidden
    Protected WithEvents hidMlctaxsplitper As HtmlInputHidden
    Protected WithEvents hidOutletName As HtmlInputHidden
    Protected WithEvents hidFromApp As HtmlInputHidden
    Protected WithEvents hdnUserShift As HtmlInputHidden
    Protected WithEvents hidOPNetRound As HtmlInputHidden
    Protected WithEvents hdnDigitalBill As HtmlInputHidden
    Protected WithEvents txtPatientID As HtmlInputText
    ''' <summary>
    ''' HtmlImage has no ServerClick event, so clicks on these images can only be handled in client
    ''' script.
    ''' </summary>
    Protected WithEvents srchregbtn As HtmlImage
    Protected WithEvents pateditbtn As HtmlImage
    Protected WithEvents hdupdfrom As HtmlInputHidden
    Protected WithEvents hdPunslno As HtmlInputHidden
    Protected WithEvents hidmemslno As HtmlInputHidden
    Protected WithEvents hidoutlet As HtmlInputHidden
    Protected WithEvents hidpkcode As HtmlInputHidden
    Protected WithEvents pkdate As HtmlInputHidden
    Protected WithEvents hidportaltab As HtmlInputHidden
    Protected WithEvents hdnbkslno As HtmlInputHidden
    Protected WithEvents hdntime As HtmlInputHidden
    Protected WithEvents hdntoken As HtmlInputHidden
    Protected WithEvents hdnapptime As HtmlInputHidden
    Protected WithEvents hdnautodob As HtmlInputHidden
    Protected WithEvents hdntabid As HtmlInputHidden
    Protected WithEvents hdnvisitcount As HtmlInputHidden
    Protected WithEvents hdnisseparate As HtmlInputHidden
    Protected WithEvents hdncomplsryvisit As HtmlInputHidden
    Protected WithEvents hidnoninsureddisclimit As HtmlInputHidden
    Protected WithEvents hidinsureddisclimit As HtmlInputHidden
    Protected WithEvents hidschemedislimit As HtmlInputHidden
    Protected WithEvents hdnopccashcollect As HtmlInputHidden
    Protected WithEvents hdncashcollpage As HtmlInputHidden
    Protected WithEvents hdntimeortoken As HtmlInputHidden
    Protected WithEvents hdnvsreqslno As HtmlInputHidden
    Protected WithEvents hidRegTaxAmount As HtmlInputHidden
    Protected WithEvents hidMlcTaxAmount As HtmlInputHidden
    Protected WithEvents hidEIDsessionid As HtmlInputHidden
    Protected WithEvents hidEIDpath As HtmlInputHidden
    Protected WithEvents hidEIDAimgpath As HtmlInputHidden



    'Visit Details Tab Token Selection

    '***********************STAFF Change  **********************'
    'Receipt DataEntry

    'service address


    '' Menu Links

    ' billing amount section

    ' *** Kisok Registration  ***


    ' *************** BILLING **************************
    ' *************** BILLING **************************

    ' Advance Deposit Section

    ' price pop up controls

    'paypos data grid

    'online validator


#End Region

End Class
