Namespace Cylaza.Sysatro.CAS.Domain

    Public Class IndentHospitalSettingsDto
        Public Property HospitalCode As String
    End Class

    Public Class IndentBLL

        Public Function GetHospitalSettings() As IndentHospitalSettingsDto
            ' ORDER BY with LIMIT 1 keeps one row, the lowest HO_CODE in hospital, and that code
            ' is the only setting the result carries.
            Dim dt As DataTable = GetDataTable("SELECT HO_CODE FROM hospital ORDER BY HO_CODE LIMIT 1")
            Return New IndentHospitalSettingsDto With {.HospitalCode = dt.Rows(0)("HO_CODE").ToString}
        End Function

    End Class

End Namespace
