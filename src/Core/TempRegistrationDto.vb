Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' A flat set of auto-properties with no behaviour; every member is a String except
    ''' ApBk_AppFrom, which is a Date.
    ''' </summary>
    Public Class TempRegistrationDto
        ''' <summary>
        ''' The property names keep their mixed casing and prefixes, for example Adc_Lophone beside
        ''' ApBk_ADC_LOADD2, so any code that matches them by name must use these exact spellings.
        ''' </summary>
        Public Property Adc_Lophone As String
        Public Property ApBk_ADC_LOADD2 As String
        Public Property ApBk_ADC_LOADD3 As String
        Public Property ApBk_ADC_LOADD4 As String
        Public Property ApBk_ADC_PRADD1 As String
        Public Property ApBk_ADC_PRADD2 As String
        Public Property ApBk_ADC_PRADD3 As String
        Public Property ApBk_ADC_PRADD4 As String
        Public Property ApBk_ADC_PRPIN As String
        Public Property ApBk_ADC_SEX As String
        ''' <summary>
        ''' ApBk_ADD_DOB is text, unlike ApBk_AppFrom, so no date parsing happens here;
        ''' GenFunction.ConvertToDate can read it when given the format the text was written in.
        ''' </summary>
        Public Property ApBk_ADD_DOB As String
        Public Property ApBk_Apn_Serialno As String
        ''' <summary>
        ''' ApBk_AppFrom is the only Date member; left unset it reads Date.MinValue, not Nothing.
        ''' </summary>
        Public Property ApBk_AppFrom As Date
        Public Property ApBk_AppStandBy As String
        Public Property ApBk_DoctorCode As String
        Public Property ApBk_MARITALSTATUS As String
        Public Property ApBk_MS_CODE As String
        Public Property ApBk_NATIONALITY As String
        Public Property ApBk_NC_CODE As String
        Public Property ApBk_OCCUP As String
        Public Property ApBk_OC_CODE As String
        Public Property ApBk_PUN_SLNO As String
        Public Property ApBk_PtAddress As String
        Public Property ApBk_PtEmail As String
        Public Property ApBk_PtMobile As String
        Public Property ApBk_PtName As String
        Public Property ApBk_PtNo As String
        Public Property ApBk_PtSalutationCode As String
        Public Property ApBk_REGION As String
        Public Property ApBk_RELIGION As String
        Public Property ApBk_RG_CODE As String
        Public Property ApBk_RL_CODE As String
        Public Property ApBk_SessionCode As String
        ''' <summary>
        ''' This member and the six after it drop the ApBk_ prefix that most of the other members
        ''' carry.
        ''' </summary>
        Public Property ISC_DESC As String
        Public Property IS_CODE As String
        Public Property PPN_MEMBERSLNO As String
        Public Property department As String
        Public Property docname As String
        Public Property dpcode As String
        Public Property sessionDesc As String
    End Class
End Namespace
