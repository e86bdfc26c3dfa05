Namespace Cylaza.Sysatro.CAS.Domain

    Public Class LABParameterSettingDTO
        Public Property EnableSrvceNosearch As String
    End Class

    Public Class LabResultBLL

        ''' <summary>
        ''' Gives 0 when labsettings has no row for the hospital; otherwise it reads only the first
        ''' row's LBN_BACKDAYS, converted to an integer.
        ''' </summary>
        Public Function GetLabBackdaysParameter(ByVal hoCode As String) As Integer
            Dim dt As DataTable = GetDataTable("SELECT LBN_BACKDAYS FROM labsettings WHERE HO_CODE = @p0", hoCode)
            If dt.Rows.Count = 0 Then Return 0
            Return Convert.ToInt32(dt.Rows(0)("LBN_BACKDAYS"))
        End Function

        ''' <summary>The hospital's lab settings, or Nothing when it has none.</summary>
        Public Function GetLabParameter(ByVal hoCode As String, ByVal counterCode As String) As LABParameterSettingDTO
            ' Reads only the first matching row. The flag stays text exactly as stored, because
            ' the DTO keeps it as a String.
            Dim dt As DataTable = GetDataTable("SELECT LBC_SRVCENOSEARCH FROM labsettings WHERE HO_CODE = @p0", hoCode)
            If dt.Rows.Count = 0 Then Return Nothing
            Return New LABParameterSettingDTO With {.EnableSrvceNosearch = dt.Rows(0)("LBC_SRVCENOSEARCH").ToString}
        End Function

        ''' <summary>
        ''' There is no WHERE, so every multihospital row comes back, ordered by MH_CODE.
        ''' </summary>
        Public Function GetMultiHospitals(ByVal filter As String) As DataTable
            Return GetDataTable("SELECT MH_CODE, MHC_DESC FROM multihospital ORDER BY MH_CODE")
        End Function

        ''' <summary>The tests (PDC_DESC, pd_code) whose names hold the filter and that the hospital's bills hold.</summary>
        Public Function GetTestNamesInLabResult(ByVal hoCode As String, ByVal filter As String) As DataTable
            ' hoCode is bound as @p0 and filter as @p1, matching the order of the arguments.
            ' CONCAT wraps the filter in %, so "GLU" matches "GLUCOSE FASTING". The subquery keeps
            ' only tests whose code appears as TSC_PDCODESUB in a testresult row of one of the
            ' hospital's bills.
            Return GetDataTable("SELECT PDC_DESC, PD_CODE AS pd_code FROM labtests WHERE PDC_DESC LIKE CONCAT('%', @p1, '%') AND PD_CODE IN (SELECT testresult.TSC_PDCODESUB FROM testresult JOIN billmast ON billmast.bmc_slno = testresult.bmc_slno WHERE billmast.HO_CODE = @p0) ORDER BY PDC_DESC", hoCode, filter)
        End Function

        ''' <summary>The hospital's bills, one row each. conditions is the caller's SQL on billmast, appended as it is;
        ''' the bill date must lie in the range when includeDate is 0.</summary>
        Public Function GetTestStatusBillDetails(ByVal hoCode As String, ByVal dateFrom As DateTime, ByVal dateTo As DateTime, ByVal conditions As String, ByVal includeDate As Integer, ByVal labOutlet As String) As DataTable
            ' The left joins keep a bill that has no matching hospital, doctor or patient row.
            ' AgeGender counts whole years from PTD_DOB to the bill date and adds "Y/" and
            ' PTC_SEX: a patient born 30 years and 11 months before the bill gives "30Y/" followed
            ' by the sex. Address joins the two lines with a comma, so a bill with both lines
            ' missing shows ",".
            Dim sql As String = "SELECT billmast.bmc_slno, m.MHC_ALIAS, billmast.bm_no, billmast.bmd_date, billmast.BMC_CATEGORY AS BillCategory, billmast.pt_no," &
                " CONCAT(TIMESTAMPDIFF(YEAR, p.PTD_DOB, billmast.bmd_date), 'Y/', p.PTC_SEX) AS AgeGender, billmast.PTC_NAME," &
                " CONCAT(NVL(billmast.BMC_LOADD1, ''), ',', NVL(billmast.BMC_LOADD2, '')) AS Address, billmast.BMC_MOBILENO," &
                " billmast.NSC_DESC AS nsc_desc, billmast.BDC_NO, d.DOC_NAME, billmast.PKC_DESC, billmast.BMC_EMAIL AS bmc_email" &
                " FROM billmast LEFT JOIN multihospital m ON m.MH_CODE = billmast.MH_CODE LEFT JOIN doctors d ON d.DO_CODE = billmast.DO_CODE" &
                " LEFT JOIN PATIENT p ON p.PT_NO = billmast.PT_NO WHERE billmast.HO_CODE = @p0"
            ' The range is half-open and uses day starts. It runs from the start of dateFrom to
            ' before the start of the day after dateTo, so the whole last day counts: from Monday
            ' to Tuesday becomes >= Monday 00:00 and < Wednesday 00:00. Any other includeDate
            ' value leaves the dates unfiltered.
            If includeDate = 0 Then sql &= " AND billmast.bmd_date >= @p1 AND billmast.bmd_date < @p2"
            ' conditions lands between the WHERE clause and ORDER BY, so it must be empty or
            ' continue the WHERE, for example with AND. The three values are passed even when the
            ' date clause is absent.
            Return GetDataTable(sql & " " & conditions & " ORDER BY billmast.bmd_date, billmast.bmc_slno", hoCode, dateFrom.Date, dateTo.Date.AddDays(1))
        End Function

        ''' <summary>The tests of the bills, one row each. bmcSlnos comes quoted for an IN list (1','2); each value is bound.</summary>
        Public Function GetTestStatusResultDetails(ByVal hoCode As String, ByVal bmcSlnos As String, ByVal lbCode As String, ByVal labOutlet As String) As DataTable
            ' Splitting on "','" turns "1','2','3" into three bare serials. A single serial gives
            ' one piece, and an empty string gives one empty piece, so the IN list below is never
            ' empty.
            Dim slnos() As String = bmcSlnos.Split(New String() {"','"}, StringSplitOptions.None)
            ' The placeholders start at @p1 because hoCode comes first in the array as @p0; three
            ' serials give "@p1, @p2, @p3". CObj makes the array Object(), so ToArray yields an
            ' Object() that fills the ParamArray as it is. Rows come back grouped by bill and
            ' ordered by BMC_CNT within each bill.
            Return GetDataTable("SELECT t.TSC_TESTOUTSIDEREMARKS, NVL(t.BDN_REFUND, 0) AS BDN_REFUND, NVL(b.BMN_NETAMT, 0) AS BMN_NETAMT, l.LBC_NAME AS labOutleName," &
                " NVL(t.TSC_TESTOUTSIDE, 'N') AS TSC_TESTOUTSIDE, t.TSC_CANCELREASON AS cancelreason, c.PDC_DESC, NVL(t.TSC_SAMPLECOLLECTED, 'N') AS TSC_samplecollected," &
                " t.SMC_SLNO, t.SMC_DATE, NVL(t.TSC_SMPACCEPTED, 'N') AS TSC_SMPACCEPTED, t.TSD_SMPACCEPTEDDT, u.USC_NAME AS accepteduser, NVL(t.TSC_ENTERED, 'N') AS TSC_ENTERED," &
                " t.TSD_ENTDATE, NVL(t.TSC_CHECKED, 'N') AS TSC_CHECKED, t.TSD_CHECKDATE, NVL(t.TSC_PRINTED, 'N') AS TSC_PRINTED, t.BMC_CNT, t.bmc_slno, b.BM_NO AS Bm_NO," &
                " t.PD_CODE AS pd_code, t.TSC_SUB AS tsc_sub, c.PDC_TESTREPTYPE, g.PGC_DESC, t.TSC_PDCODESUB" &
                " FROM testresult t JOIN billmast b ON b.bmc_slno = t.bmc_slno LEFT JOIN labtests c ON c.PD_CODE = t.TSC_PDCODESUB LEFT JOIN labtestgroups g ON g.PG_CODE = c.PG_CODE" &
                " LEFT JOIN laboutlet l ON l.LB_CODE = t.LABOUTLET LEFT JOIN users u ON u.US_CODE = t.TSC_SMPACCEPTEDUSER" &
                " WHERE b.HO_CODE = @p0 AND t.bmc_slno IN (" & String.Join(", ", Enumerable.Range(1, slnos.Length).Select(Function(i) "@p" & i)) & ")" &
                " ORDER BY t.bmc_slno, t.BMC_CNT", {CObj(hoCode)}.Concat(slnos).ToArray)
        End Function

    End Class

End Namespace
