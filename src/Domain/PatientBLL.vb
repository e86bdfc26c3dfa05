Namespace Cylaza.Sysatro.CAS.Domain

    Public Class PatientBLL

        ''' <summary>The typed patient number in the form the patients are stored under (trimmed, upper case).</summary>
        Public Function PatientNumberConvert(ByVal ptNo As String) As String
            Return ptNo.Trim.ToUpper
        End Function

        Public Function GetPatientById(ByVal ptNo As String, ByVal hoCode As String, ByVal userCode As String, ByVal counterCode As String, ByVal extra As String) As DataTable
            Return GetDataTable("SELECT * FROM PATIENT WHERE PT_NO = @p0", ptNo)
        End Function

    End Class

End Namespace
