Namespace Cylaza.Sysatro.CAS.Domain

    Public Class DoctorBLL

        ''' <summary>The doctors (DocName, DoCode) that the caller's SQL condition on the doctors table selects.</summary>
        Public Function GetDatatable(ByVal filterSql As String, ByVal hoCode As String, ByVal deptCode As String, ByVal orderBy As String) As DataTable
            Dim sql As String = "SELECT DOC_NAME AS DocName, DO_CODE AS DoCode FROM doctors"
            If filterSql.Trim <> "" Then sql &= " WHERE " & filterSql
            Return DataAccess.GetDataTable(sql & " ORDER BY DOC_NAME")
        End Function

    End Class

End Namespace
