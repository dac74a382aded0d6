Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Declares no members; an instance offers only what Object provides.
    ''' </summary>
    Public Class IPProcRequestBLL
    End Class
End Namespace
