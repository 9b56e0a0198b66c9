Namespace Cylaza.Mediware.CAS.Domain

    Public Class MenuBLL

        ''' <summary>
        ''' The menu rights (CMENU_UNIQUEID) that the user holds in the hospital's module.
        ''' </summary>
        Public Function GetUserMenuData(ByVal HoCode As String, ByVal UserCode As String, ByVal UserName As String, ByVal ModuleName As String, ByVal MenuType As String, ByVal ParentMenu As String) As DataTable
            Return GetTable("SELECT cmenu_uniqueid FROM user_menu_rights WHERE ho_code = @p0 AND uc_code = @p1 AND mcc_module = @p2", HoCode, UserCode, ModuleName)
        End Function

    End Class

End Namespace
