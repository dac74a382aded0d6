Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Marked Serializable so an instance can be serialized as a whole; each property is a String,
    ''' Decimal or Date, and each of those types serializes as well.
    ''' </summary>
    <Serializable()>
    Public Class InsuranceDto
        ''' <summary>
        ''' FromDate and ToDate are Dates, so when unset they read Date.MinValue; nothing here keeps
        ''' FromDate at or before ToDate.
        ''' </summary>
        Public Property FromDate As Date
        ''' <summary>
        ''' The Decimal percentages and amounts read 0 when unset; nothing here limits their range,
        ''' for example to 0 through 100.
        ''' </summary>
        Public Property IPCoPayPHPer As Decimal
        Public Property IPCoPayProcPer As Decimal
        Public Property IPCoPerBasedOn As String
        Public Property InsuranceCode As String
        Public Property InsuranceMemberID As String
        Public Property InsuranceSerialNo As String
        Public Property IpMaxLimit As Decimal
        Public Property MaxLimit_OP As Decimal
        Public Property OPCoPaymentPer As Decimal
        Public Property OPCoPerBasedOn As String
        Public Property OPConsultCoPaymentPer As Decimal
        Public Property OPCopayForAll As String
        Public Property OPDeductAmt As Decimal
        Public Property OpDeductPer As Decimal
        Public Property OpDeductProcAmount As Decimal
        Public Property OpDeductProcPer As Decimal
        Public Property OrganisationCode As String
        Public Property PatientNo As String
        Public Property PolicyCode As String
        Public Property PolicyNumber As String
        Public Property PolicyType As String
        Public Property Reason As String
        Public Property SchemeCode As String
        Public Property TPACode As String
        Public Property TPAId As String
        Public Property ToDate As Date
    End Class
End Namespace
