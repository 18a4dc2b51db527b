Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The menus and rights of the signed-in user.</summary>
    Public Class MenuBLL
        ''' <summary>The user's rights (CMENU_UNIQUEID) of a module and menu type in a hospital. UserName and FormName narrow nothing.</summary>
        Public Function GetUserMenuData(ByVal HoCode As String, ByVal UserCode As String, ByVal UserName As String, ByVal ModuleCode As String, ByVal MenuType As String, ByVal FormName As String) As DataTable
            Return GetDataTable("SELECT cmenu_uniqueid FROM usermenu WHERE ho_code = @p0 AND us_code = @p1 AND cmenu_module = @p2 AND cmenu_type = @p3", HoCode, UserCode, ModuleCode, MenuType)
        End Function
    End Class
End Namespace
