Namespace Cylaza.Sysatro.CAS.Domain

    Public Class MenuBLL

        ''' <summary>The rights the user holds in the module at the hospital, one row each (CMENU_UNIQUEID).</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal menuId As String) As DataTable
            Return GetDataTable("SELECT CMENU_UNIQUEID FROM rights WHERE HO_CODE = @p0 AND US_CODE = @p1 AND RTC_MODULE = @p2", hoCode, userCode, moduleCode)
        End Function

    End Class

End Namespace
