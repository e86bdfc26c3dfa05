Namespace Cylaza.Sysatro.CAS.Domain

    Public Class PAssessmentBLL

        Public Function GetCompanyName(ByVal filter As String) As DataTable
            Return GetDataTable("SELECT CUC_NAME, CU_CODE FROM companies WHERE CUC_NAME LIKE CONCAT('%', @p0, '%') ORDER BY CUC_NAME", filter)
        End Function

        ''' <summary>
        ''' Renames the columns to InsuranceName and InsuranceCode, so the result carries those
        ''' names instead of the table's.
        ''' </summary>
        Public Function GetInsurence(ByVal filter As String) As DataTable
            Return GetDataTable("SELECT INC_NAME AS InsuranceName, IN_CODE AS InsuranceCode FROM insurances WHERE INC_NAME LIKE CONCAT('%', @p0, '%') ORDER BY INC_NAME", filter)
        End Function

    End Class

End Namespace
