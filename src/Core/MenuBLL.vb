Namespace Cylaza.Mediware.CAS.Core
    Public Class MenuBLL
        ''' <summary>The rights (CMENU_UNIQUEID, one row each) of the user in the hospital, for the module and menu type.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal parentMenu As String) As DataTable
            Return Db.Query("select cmenu_uniqueid from user_rights where ho_code = @p0 and user_code = @p1 and module = @p2 and menu_type = @p3", hoCode, userCode, moduleCode, menuType)
        End Function
    End Class
End Namespace
