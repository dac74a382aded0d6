Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Declares a domain class with no members, so it holds no state or behaviour.
    ''' </summary>
    Public Class PhyFileBLL
    End Class
End Namespace
