Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Every member is a plain auto-property with no logic; all are Strings except APD_DOCDATE,
    ''' which is a Date and so reads as Date.MinValue, not Nothing, when it is never set.
    ''' </summary>
    Public Class ApplogDto
        Public Property APC_ACTION As String
        Public Property APC_AFTER As String
        Public Property APC_BEFORE As String
        Public Property APC_DOCNO As String
        Public Property APC_MACHINE As String
        Public Property APC_MODULEFROM As String
        Public Property APC_OSUSER As String
        Public Property APC_REASON As String
        Public Property APD_DOCDATE As Date
        Public Property CREATED_US_CODE As String
        Public Property PT_NO As String
        Public Property US_CODE As String
        Public Property apc_mhcode As String
    End Class
End Namespace
