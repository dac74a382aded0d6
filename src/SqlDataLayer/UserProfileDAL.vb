Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.SqlDataLayer
    Public Class UserProfileDAL
        ''' <summary>The user's add, edit and delete rights on a menu of a module in the hospital (none without a rights row).</summary>
        Public Function GetUserRightsByUniqueid(ByVal userCode As String, ByVal moduleName As String, ByVal uniqueId As String, ByVal hospitalCode As String) As UserRightsDto
            ' Joining menu makes a rights row count only when the menu with that unique id belongs
            ' to the given module. The four values bind in order to @p0 to @p3. FirstOrDefault
            ' takes the first row if several match, and Nothing if none match.
            Dim rights As DataRow = New ClassDbFunctions().GetDataTable("SELECT r.urc_add, r.urc_edit, r.urc_delete FROM userrights r " &
                "JOIN menu m ON m.cmenu_uniqueid = r.cmenu_uniqueid WHERE r.us_code = @p0 AND m.cmenu_module = @p1 AND r.cmenu_uniqueid = @p2 " &
                "AND r.mh_code = @p3", userCode, moduleName, uniqueId, hospitalCode).Rows.Cast(Of DataRow)().FirstOrDefault()
            ' With no matching row, a new, unfilled DTO is returned instead of Nothing, so callers
            ' can read its flags without a null check.
            If rights Is Nothing Then Return New UserRightsDto()
            ' A flag is True only for the exact text "Y". A null column (DBNull.ToString gives
            ' ""), "y", "N" or any other text gives False.
            Return New UserRightsDto With {.Add = rights("urc_add").ToString() = "Y", .Edit = rights("urc_edit").ToString() = "Y",
                                           .Delete = rights("urc_delete").ToString() = "Y"}
        End Function
    End Class
End Namespace
