Namespace Cylaza.Mediware.CAS.Domain
    Public Class MenuBLL
        ''' <summary>
        ''' The menus of a module and type (M screens, S special rights) the user has rights to in the hospital, with those
        ''' rights; parentId, when given, keeps the menus under it.
        ''' </summary>
        Public Function GetUserMenuData(ByVal hospitalCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleName As String,
                                        ByVal menuType As String, ByVal parentId As String) As DataTable
            Return New ClassDbFunctions().GetDataTable("SELECT m.cmenu_uniqueid, m.cmenu_desc, m.cmenu_parent, r.urc_add, r.urc_edit, r.urc_delete " &
                "FROM userrights r JOIN menu m ON m.cmenu_uniqueid = r.cmenu_uniqueid JOIN users u ON u.us_code = r.us_code " &
                "WHERE r.mh_code = @p0 AND r.us_code = @p1 AND lower(u.us_name) = lower(@p2) AND m.cmenu_module = @p3 AND m.cmenu_type = @p4 " &
                "AND (COALESCE(@p5, '') = '' OR m.cmenu_parent = @p5) ORDER BY m.cmenu_uniqueid", hospitalCode, userCode, userName, moduleName, menuType, parentId)
        End Function
    End Class
End Namespace
