Namespace Cylaza.Mediware.CAS.Core
    Public Class HospitalSettingsDto
        ''' <summary>
        ''' Session has value 0 and Time 1, so an AppointmentMode that is never set reads as
        ''' Session.
        ''' </summary>
        Public Enum AppointmentModes
            Session
            Time
        End Enum
        Public Property AppointmentMode As AppointmentModes
        ''' <summary>
        ''' The String settings stay Nothing until they are assigned.
        ''' </summary>
        Public Property DefaultPatientType As String
        Public Property FtpImagePath As String
        Public Property FtpPassword As String
        Public Property FtpUserName As String
        Public Property WebImagePath As String
    End Class
End Namespace
