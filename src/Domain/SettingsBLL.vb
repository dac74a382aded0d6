Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Every method builds a fresh ClassDbFunctions, so nothing is cached between calls.
    ''' </summary>
    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalSettingsDto
            ' Takes the row that sorts first by mh_code. An empty hospitalsettings table makes
            ' Rows(0) throw instead of giving defaults.
            Dim settings As DataRow = New ClassDbFunctions().GetDataTable("SELECT * FROM hospitalsettings ORDER BY mh_code LIMIT 1").Rows(0)
            ' Enum.Parse ignores case, so any casing of a member name matches. Text that names no
            ' AppointmentModes member throws.
            Return New HospitalSettingsDto With {
                .AppointmentMode = [Enum].Parse(GetType(HospitalSettingsDto.AppointmentModes), settings("hsc_appointmentmode").ToString(), True),
                .DefaultPatientType = settings("hsc_defaultpatienttype").ToString(), .FtpImagePath = settings("hsc_ftpimagepath").ToString(),
                .FtpUserName = settings("hsc_ftpusername").ToString(), .FtpPassword = settings("hsc_ftppassword").ToString(),
                .WebImagePath = settings("hsc_webimagepath").ToString()}
        End Function

        ''' <summary>Nationalities (NC_CODE, NCC_DESC) by name, by code and by the start of the name; each filter only when given.</summary>
        Public Function GetNationality(ByVal name As String, ByVal code As String, ByVal nameStart As String) As DataTable
            ' COALESCE(@p, '') = '' lets a null or empty filter match every row. Name matching is
            ' exact but ignores case, and nameStart is a case-insensitive prefix: for example "in"
            ' with no name or code returns every nationality starting "In".
            Return New ClassDbFunctions().GetDataTable("SELECT nc_code, ncc_desc FROM nationality WHERE (COALESCE(@p0, '') = '' OR upper(ncc_desc) = upper(@p0)) " &
                "AND (COALESCE(@p1, '') = '' OR nc_code = @p1) AND (COALESCE(@p2, '') = '' OR ncc_desc ILIKE @p2 || '%') ORDER BY ncc_desc", name, code, nameStart)
        End Function

        ''' <summary>Patient types (PT_CODE, PTC_DESC, validity days, registration fee, ...) by code and by the start of the name.</summary>
        Public Function Getpatienttype(ByVal code As String, ByVal nameStart As String) As DataTable
            ' Filters follow the same rule, where null or "" means no filter, and the start text
            ' is a case-insensitive prefix.
            Return New ClassDbFunctions().GetDataTable("SELECT * FROM patienttype WHERE (COALESCE(@p0, '') = '' OR pt_code = @p0) " &
                "AND (COALESCE(@p1, '') = '' OR ptc_desc ILIKE @p1 || '%') ORDER BY ptc_desc", code, nameStart)
        End Function
    End Class
End Namespace
