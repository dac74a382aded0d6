Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Three String values, each Nothing until it is set.
    ''' </summary>
    Public Class docuupload
        Public Property ID_CODE As String
        Public Property PTC_FILENAME As String
        Public Property PTC_IDNUMBER As String
    End Class
End Namespace
