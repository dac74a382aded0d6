' Holds the per-request working state of the Registration page: helper and business-layer objects,
' fee amounts, code strings, data transfer objects and lookup tables. Implementing
' IRequiresSessionState gives the page read-write session access.
Imports System.Web.Services
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Data
Imports System.Data.SqlClient
Imports Cylaza.Mediware.CAS.Utility
Imports System.Web.HttpRequest
Imports CARE.RHS.Integration
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports Cylaza.CylazaFx40.Mediware.CAS.Utility

Partial Public Class Registration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' ASP.NET builds a new page object for each request, so these fields are set afresh each time
    ''' and nothing stored in them survives a postback unless it is saved elsewhere.
    ''' </summary>
    Dim _genfun As New GenFunction
    Dim _appSetting As New AppSettings
    Dim _SettingsBLL As New SettingsBLL()
    Dim _registrationBLL As New RegistrationBLL()
    Dim _HospSettingDto As New HospitalSettingsDto
    Dim _DtProList As New DataTable
    Dim _DtData As New DataTable
    ''' <summary>
    ''' The fees start at Decimal.Zero, so an unset fee adds nothing to a total.
    ''' </summary>
    Dim regFee As Decimal = Decimal.Zero
    Dim advFee As Decimal = Decimal.Zero
    Dim splFee As Decimal = Decimal.Zero
    Dim docsplfee As Decimal = Decimal.Zero
    Dim renewalFee As String = 0
    Dim flagDocScheme As Boolean = False
    Dim pattype As String = ""
    Dim menu As String = ""
    ''' <summary>
    ''' These strings start empty rather than Nothing, so string methods can be called on them
    ''' directly.
    ''' </summary>
    Dim reg_pd_code As String = ""
    Dim con_pd_code As String = ""
    Dim ren_pd_code As String = ""
    Dim adv_pd_code As String = ""
    Dim mlc_pd_code As String = ""
    Dim spl_pd_code As String = ""
    Dim rpc_sl_no As String = ""
    Dim vsc_sl_no As String = ""
    Dim ins_sl_no As String = ""
    Dim isUpdated As Boolean = "False"
    Dim updtdcount As Integer = 0
    Dim _visitDto As New VisitDto
    Dim _patientDto As New PatientDto
    Dim _insuranceDto As New InsuranceDto
    Dim _receiptDTO As New ReceiptDTO
    Dim hidInsSlNo As New HtmlInputHidden
    Dim isadvbooking As Boolean = False
    Dim isrenewal As Boolean = False
    Dim ptc_feetype As String = ""
    Dim ptc_addregfee As String = ""

    Dim objopbill As New OPBillBLL
    ''' <summary>
    ''' Each DataTable starts with no columns or rows until filled.
    ''' </summary>
    Dim disauthDT As New DataTable
    Dim discatgDT As New DataTable
    Dim visaDT As New DataTable
    Dim CORDT As New DataTable
    Dim ENCTRTYPEDT As New DataTable
    Dim ENCTRSRTTYPEDT As New DataTable
    Dim dtMandatory As New DataTable
    Dim ctrlId As New List(Of String)

End Class
