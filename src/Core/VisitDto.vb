Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Only auto-properties: EmergencyVisit and MLC start False, VisitDate starts Date.MinValue and
    ''' vsn_Order starts 0 until they are set.
    ''' </summary>
    Public Class VisitDto
        ''' <summary>
        ''' Apart from those four members, every property is a String, so serial numbers and codes
        ''' are kept exactly as given, leading zeros included.
        ''' </summary>
        Public Property App_BkSlno As String
        Public Property DoctorCode As String
        Public Property EmergencyVisit As Boolean
        Public Property HospitalCode As String
        Public Property InsuranceNo As String
        Public Property MLC As Boolean
        Public Property Old_Docode As String
        Public Property PatientNo As String
        Public Property SchemeCode As String
        Public Property VisitDate As Date
        Public Property VisitNo As String
        Public Property VisitSlNo As String
        Public Property VisitSlNoUnique As String
        Public Property cn_Code As String
        Public Property doc_ConType As String
        Public Property mh_Code As String
        Public Property priority As String
        Public Property rpc_sLno As String
        Public Property telecons As String
        Public Property vsc_AdvbkFee As String
        Public Property vsc_Entry As String
        Public Property vsc_FinYear As String
        Public Property vsc_First As String
        Public Property vsc_Ind As String
        Public Property vsc_Patient As String
        Public Property vsc_RoomCode As String
        Public Property vsc_Type As String
        Public Property vsc_confeeRenewd As String
        ''' <summary>
        ''' vsn_Order is the only Integer; a value that was never set reads 0 and cannot be told
        ''' apart from an explicit 0.
        ''' </summary>
        Public Property vsn_Order As Integer
    End Class
End Namespace
