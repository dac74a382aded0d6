Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Declares no members, so it adds nothing beyond Object's own.
    ''' </summary>
    Public Class InsuranceBLL
    End Class
End Namespace
