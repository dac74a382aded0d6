Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' All three flags read False until set.
    ''' </summary>
    Public Class UserRightsDto
        Public Property Add As Boolean
        Public Property Delete As Boolean
        Public Property Edit As Boolean
    End Class
End Namespace
