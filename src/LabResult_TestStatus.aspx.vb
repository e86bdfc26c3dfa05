Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Text


Partial Class LabResult_TestStatus
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared helper that every handler on the page uses for session checks, date parsing, error
    ''' logging and client script injection; each message shown to the browser goes out through its
    ''' RunScript calls.
    ''' </summary>
    Private _genFn As New GenFunction

    ''' <summary>
    ''' On the first request the page picks one of three start-up paths from the CallFrom query
    ''' value ("PB", "RE" or absent), then applies the service-number setting and loads rights and
    ''' hospitals. On every request, postbacks included, it reattaches the client table and
    ''' date-picker scripts.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Everything inside runs once per page instance. Postbacks keep control values through
        ' view state, so the defaults set below must not overwrite what the user has typed.
        If Page.IsPostBack = False Then


            Try

                ' Runs before any query value is read, so a request without a valid session is
                ' handled by the helper before Session("HoCode") or Session("LbCode") are used.
                _genFn.CheckSession()

                If IsNothing(Request("CallFrom")) = False Then

                    ' "PB" arrives with a date range and a patient number and searches at once.
                    ' "RE" arrives with a patient and a test and searches without dates. Any other
                    ' CallFrom value sets no defaults and runs no search.
                    If Request("CallFrom") = "PB" Then

                        Dim strPtno As String

                        hdncallfrom.Value = Request("CallFrom")

                        ' These values are read without a null test, so the "PB" caller must send
                        ' DateFrom, DateTo and Pt_No. If one is absent, the Trim calls below throw
                        ' and the outer catch shows the generic error.
                        Dim strDtFromRequest As String = Request("DateFrom")
                        Dim strDtToRequest As String = Request("DateTo")
                        strPtno = Request("Pt_No")

                        ' Query values only fill empty session slots; a LbCode or HoCode already
                        ' in the session wins over what the caller sends.
                        If IsNothing(Session("LbCode")) = True Then
                            Session("LbCode") = Request("labcode")
                        End If

                        If IsNothing(Session("HoCode")) = True Then
                            ' With no HoCode in the session or the query, the code from the
                            ' hospital settings record is used. It is trimmed so that later
                            ' comparisons against cmbClinic values match.
                            If IsNothing(Request("HoCode")) = True Then
                                Dim objIndentBll As New IndentBLL
                                Dim objHospitalSettingsDto As IndentHospitalSettingsDto = objIndentBll.GetHospitalSettings
                                Session("HoCode") = objHospitalSettingsDto.HospitalCode.Trim
                            Else
                                Session("HoCode") = Request("HoCode")
                            End If
                        End If


                        ' FillMainRepeater reads these boxes, so they must be filled before it is
                        ' called.
                        txtFromDate.Value = strDtFromRequest.Trim
                        txtToDate.Value = strDtToRequest.Trim
                        txtPtNo.Value = strPtno.Trim

                        DivRightCloseButton11.Visible = False

                        ' Called directly rather than through btnSearch_ServerClick, so the
                        ' patient number from the query is used as sent, without
                        ' PatientNumberConvert.
                        FillMainRepeater()

                    ElseIf Request("CallFrom") = "RE" Then
                        ' Unchecking the date box makes FillMainRepeater skip date parsing and
                        ' require at least one search field instead; the patient number or test
                        ' name set below supplies it.
                        chbIncludedate.Checked = False
                        If Request("pt_no") <> "" Then
                            txtPtNo.Value = Request("pt_no")
                        End If
                        If Request("testname") <> "" Then
                            txtTestName.Value = Request("testname")
                        End If
                        If Request("testcode") <> "" Then
                            ' The test code goes into the hidden field because FillMainRepeater
                            ' filters on it (TSC_PDCODESUB); the visible test name is only for
                            ' display.
                            HidTestname.Value = Request("testcode")
                        End If

                        TitleDisplay.Visible = False
                        DivRightCloseButton11.Visible = False
                        SummaryDiv.Style.Add("margin-top", "5px !important")

                        ' Going through the button handler applies the patient-number conversion
                        ' before the search; the handler ignores its sender and event arguments.
                        btnSearch_ServerClick(Nothing, Nothing)
                    End If

                Else

                    ' No CallFrom: the date range defaults to the configured back-days count up to
                    ' today. For example, a count of 7 gives a from-date seven days before the
                    ' server's current date and a to-date of today.
                    Dim bll1 As New LabResultBLL

                    Dim BackdaysCount As Integer = bll1.GetLabBackdaysParameter(Session("HoCode"))
                    ' Invariant culture keeps "/" as a literal separator whatever the server's
                    ' regional settings, so ConvertToDate with "dd/MM/yyyy" can read the value
                    ' back.
                    txtFromDate.Value = DateTime.Now.AddDays(-BackdaysCount).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                    txtToDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

                End If

                Dim objLabparamter As LABParameterSettingDTO
                ' Fetched for the current hospital and counter. When nothing is returned, the
                ' service-number controls keep their markup visibility.
                objLabparamter = New LabResultBLL().GetLabParameter(Session("HoCode"), Session("CounterCode"))
                If IsNothing(objLabparamter) = False Then


                    ' Only the exact value "N" hides the service-number search; any other value,
                    ' including an empty one, shows it.
                    If objLabparamter.EnableSrvceNosearch = "N" Then

                        lblserviceno.Visible = False
                        txtserviceno.Visible = False
                    Else
                        lblserviceno.Visible = True
                        txtserviceno.Visible = True
                    End If
                End If

                ' Must run before the rights count below, which reads the table from ViewState. If
                ' LoadRights failed, that read throws and the outer catch shows the error.
                LoadRights()
                LoadClinic()
                ' Stores how many rights rows carry that menu id. The client therefore sees "0"
                ' when the user lacks the right and a positive count otherwise.
                hidHideResultRight.Value = (From n As DataRow In DirectCast(ViewState("Rights"), DataTable).Select("CMENU_UNIQUEID='ALLOW_TO_VIEW_HIDDEN_RESU'")).Count

                ' "All" is the default detail filter; FillDetailRpeater also falls back to it when
                ' no radio is checked.
                radAll.Checked = True

            Catch ex As Exception

                ' A failure in any start-up step is only reported as a generic client message;
                ' nothing is written to the log here.
                _genFn.RunScript(Me, "ShowError('Error','Something wrong happened ');", True)

            End Try

        End If

        ' Placed outside the IsPostBack test because each postback re-renders the tables and date
        ' inputs, and they need their client plugins attached again every time.
        _genFn.RunScript(Me, "SetDatatable();FrDate();ToDate();SetDatatableForDetailTable();", False)
        _genFn.RunScript(Me, "IncludeDate();", False)

    End Sub


    ''' <summary>
    ''' Fills the hospital drop-down. The blank-valued placeholder is inserted after DataBind,
    ''' because DataBind replaces the item list. Its empty value is what FillMainRepeater and
    ''' FillDetailRpeater treat as "no hospital chosen". When no hospitals come back, the list stays
    ''' as the markup defines it and no placeholder is added.
    ''' </summary>
    Private Sub LoadClinic()
        Try
            Dim dt As New DataTable
            Dim bll As New LabResultBLL
            dt = bll.GetMultiHospitals("")
            Dim lictStatic As New ListItem("--Hospital--", "")

            If dt.Rows.Count > 0 Then
                cmbClinic.DataSource = dt
                cmbClinic.DataTextField = "MHC_DESC"
                cmbClinic.DataValueField = "MH_CODE"
                cmbClinic.DataBind()
                cmbClinic.Items.Insert(0, lictStatic)
            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Something wrong happens ');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the user's menu rights for this screen and keeps them in ViewState, so Page_Load can
    ''' query them without another database call. The table travels to the browser and back with the
    ''' page.
    ''' </summary>
    Private Sub LoadRights()
        Try

            Dim bll_Menu As New Cylaza.Sysatro.CAS.Domain.MenuBLL
            Dim dt_Rights As New DataTable

            dt_Rights = bll_Menu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "")
            ViewState("Rights") = dt_Rights

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Something wrong happens ');", True)
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as btnSearch_ServerClick: the patient number is normalised and copied into
    ''' hdnptno before the search. A non-empty hdnptno together with txtPtNo is what later turns on
    ''' patient mode in the list and radio handlers.
    ''' </summary>
    Protected Sub btnrefresh_ServerClick(sender As Object, e As EventArgs) Handles btnrefresh.ServerClick
        If txtPtNo.Value.Trim.Length > 0 Then
            Dim pbll As New PatientBLL

            ' PatientNumberConvert can change the typed text; its result is shown back in the box
            ' and used for the search.
            txtPtNo.Value = pbll.PatientNumberConvert(txtPtNo.Value)
            hdnptno.Value = txtPtNo.Value
            txtPtNo.Value = hdnptno.Value
        End If
        FillMainRepeater()
    End Sub
    ''' <summary>
    ''' Called from client script to build type-ahead lists. As a shared method it has no page
    ''' instance, so the session is reached through HttpContext.Current. paramData must hold "Type"
    ''' and "sFilter"; a missing key throws and is caught below. An unrecognised Type returns an
    ''' empty string.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String


        Dim dt As DataTable
        Dim bll As New PAssessmentBLL
        dt = New DataTable
        Dim sb As New StringBuilder
        sb.Append("")

        Try
            Dim strType = paramData("Type")
            ' Each branch opens and closes the list only when rows exist. The exception is
            ' TestName, which adds a "No Data Found" entry when the result is empty.
            If (strType = "Company") Then
                dt = bll.GetCompanyName(paramData("sFilter"))
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("<Ul>")
                End If
                For Each row As DataRow In dt.Rows
                    ' The name is JavaScript-escaped and then attribute-encoded, because it sits
                    ' in a quoted JS argument inside an HTML attribute. In the visible text, every
                    ' case-insensitive match of the filter is wrapped in a red span written with
                    ' the filter as typed: filter "ab" on "CABLE" shows C, a red "ab", then LE.
                    ' "$" is doubled because Regex.Replace reads "$" in a replacement as a group
                    ' reference.
                    sb.AppendLine("<li><a href=" & """" & "javascript:InsertCompany('" & HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(row("CUC_NAME").ToString)) & "','" & row("CU_CODE") & "');" & """" & ">" & Regex.Replace(HttpUtility.HtmlEncode(row("CUC_NAME").ToString), Regex.Escape(HttpUtility.HtmlEncode(paramData("sFilter"))), "<span style='color:red'>" & HttpUtility.HtmlEncode(paramData("sFilter")).Replace("$", "$$") & "</span>", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "</a></li>")
                Next
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("</Ul>")
                End If

            ElseIf (strType = "Insurence") Then

                ' Same list layout as the company branch, with insurance columns and the
                ' InsertInsurance client call.
                dt = bll.GetInsurence(paramData("sFilter"))
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("<Ul>")
                End If
                For Each row As DataRow In dt.Rows
                    sb.AppendLine("<li><a href=" & """" & "javascript:InsertInsurance('" & HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(row("InsuranceName").ToString)) & "','" & row("InsuranceCode") & "');" & """" & ">" & Regex.Replace(HttpUtility.HtmlEncode(row("InsuranceName").ToString), Regex.Escape(HttpUtility.HtmlEncode(paramData("sFilter"))), "<span style='color:red'>" & HttpUtility.HtmlEncode(paramData("sFilter")).Replace("$", "$$") & "</span>", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "</a></li>")
                Next
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("</Ul>")
                End If

            ElseIf (strType = "Doctor") Then

                Dim bll3 As New DoctorBLL
                Dim DivFilterSQL As String
                DivFilterSQL = ""

                ' Unlike the other types, the doctor search is passed as SQL filter text. The
                ' filter is upper-cased and its single quotes doubled, so "o'br" becomes DOC_NAME
                ' like '%O''BR%'.
                DivFilterSQL = " DOC_NAME like '%" & paramData("sFilter").ToUpper.Replace("'", "''") & "%' "

                dt = bll3.GetDatatable(DivFilterSQL, "", "", "")
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("<Ul>")
                End If

                For Each row As DataRow In dt.Rows

                    sb.AppendLine("<li><a href=" & """" & "javascript:InsertDoctor('" & HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(row("DocName").ToString)) & "','" & row("DoCode") & "');" & """" & ">" & Regex.Replace(HttpUtility.HtmlEncode(row("DocName").ToString), Regex.Escape(HttpUtility.HtmlEncode(paramData("sFilter"))), "<span style='color:red'>" & HttpUtility.HtmlEncode(paramData("sFilter")).Replace("$", "$$") & "</span>", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "</a></li>")
                Next
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("</Ul>")
                End If

            ElseIf (strType = "TestName") Then

                Dim bll5 As New LabResultBLL
                ' The lookup is limited to the session's hospital code.
                dt = bll5.GetTestNamesInLabResult(HttpContext.Current.Session("HoCode"), paramData("sFilter"))

                If dt.Rows.Count > 0 Then
                    sb.AppendLine("<Ul>")
                End If

                For Each row As DataRow In dt.Rows

                    sb.AppendLine("<li><a href=" & """" & "javascript:InsertTestName('" & HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(row("PDC_DESC").ToString)) & "','" & row("pd_code") & "');" & """" & ">" & Regex.Replace(HttpUtility.HtmlEncode(row("PDC_DESC").ToString), Regex.Escape(HttpUtility.HtmlEncode(paramData("sFilter"))), "<span style='color:red'>" & HttpUtility.HtmlEncode(paramData("sFilter")).Replace("$", "$$") & "</span>", System.Text.RegularExpressions.RegexOptions.IgnoreCase) & "</a></li>")
                Next
                If dt.Rows.Count > 0 Then
                    sb.AppendLine("</Ul>")
                Else
                    sb.AppendLine("<Ul>")
                    sb.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                    sb.AppendLine("</Ul>")
                End If


            End If
            Return sb.ToString
        Catch ex As Exception

            ' The page's _genFn is an instance field and cannot be reached from a shared method,
            ' so a separate helper is created for logging.
            Dim _genFnCatchError As New GenFunction
            _genFnCatchError.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' On any failure the caller receives 0 instead of list markup, and the client must
            ' handle that value.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the bill-level search as a string of " AND ..." conditions in strcon. It passes that
    ''' string, the session hospital, the date range and the chosen hospital to
    ''' GetTestStatusBillDetails, binds the result to the main list, and clears the detail list so
    ''' no details of an earlier bill remain.
    ''' </summary>
    Private Sub FillMainRepeater()


        Try

            Dim lRes As New LabResultBLL
            Dim dt As New DataTable
            ' 0 means the date range applies and 1 means it is ignored. The flag goes to the data
            ' layer; when it is 1, the two dates keep their default DateTime value.
            Dim intIncludeDate As Integer = 0
            Dim strcon As String = ""
            Dim objdtDateFrom, objdtDateTo As DateTime
            Dim LabOutlet As String
            Dim Str_SearchType As String


            ' With dates, both must be present and parse as dd/MM/yyyy. An empty date warns and
            ' stops; a badly formatted one throws to the catch, which logs it and shows the load
            ' error.
            If chbIncludedate.Checked = True Then
                intIncludeDate = 0
                If txtFromDate.Value.Trim.Length > 0 Then
                    If _genFn.ConvertToDate(txtFromDate.Value.Trim, objdtDateFrom, "dd/MM/yyyy") = False Then
                        Throw New Exception("Error On From Date Format ! ")
                    End If
                Else
                    _genFn.RunScript(Me, "ShowError('Warning','Please enter From date ');", True)
                    txtFromDate.Focus()
                    Exit Sub
                End If

                If txtToDate.Value.Trim.Length > 0 Then
                    If _genFn.ConvertToDate(txtToDate.Value.Trim, objdtDateTo, "dd/MM/yyyy") = False Then
                        Throw New Exception("Error On To Date Format ! ")
                    End If
                Else
                    _genFn.RunScript(Me, "ShowError('Warning','Please enter To date ');", True)
                    txtToDate.Focus()
                    Exit Sub
                End If
            Else
                ' Without dates, at least one of these boxes must hold text or the search stops
                ' with a warning. The check looks at the visible customer, doctor and insurance
                ' boxes, while the conditions below use their hidden code fields.
                If (txtBillNo.Value = "" And txtPtNo.Value = "" And txtCustomer.Value = "" And txtAdd2.Value = "" And txtDoctor.Value = "" And txtInsurance.Value = "" And txtMobile.Value = "" And txtpolicyNo.Value = "" And txtPtName.Value = "" And txtSampleNo.Value = "" And txtTestName.Value = "" And txtserviceno.Value = "") Then
                    _genFn.RunScript(Me, "ShowError('Warning','Please enter any search value');", True)
                    Exit Sub
                End If
                intIncludeDate = 1


            End If


            ' The search mode decides how the text fields are matched. The four branches repeat
            ' the same fields and differ only in the pattern. For bill number B12, "AW" gives LIKE
            ' '%B12%', "ED" gives LIKE '%B12', "EX" gives = 'B12' and "ST" gives LIKE 'B12%'.
            ' Name, service number, address and mobile keep a both-sided LIKE in every mode, and
            ' sample number is always an exact match. Any other mode leaves strcon empty.
            Str_SearchType = cmbSearch.Value.Trim

            If Str_SearchType = "AW" Then
                strcon = ""
                If txtPtNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND billmast.PT_NO LIKE '%" & SqlText(txtPtNo.Value.Trim) & "%' "
                End If

                If txtserviceno.Value.Trim.Length > 0 Then
                    ' The service number lives on PATIENT, so it is fetched for each bill by a
                    ' scalar subquery on PT_NO. Both sides are upper-cased, which makes the match
                    ' case-insensitive.
                    strcon = strcon & "   AND (SELECT UPPER(PATIENT.PTC_SERVNO) FROM PATIENT WHERE PATIENT.PT_NO    =billmast.PT_NO ) LIKE '%" & SqlText(txtserviceno.Value.Trim.ToUpper) & "%' "
                End If


                If txtBillNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND bm_no LIKE '%" & SqlText(txtBillNo.Value.Trim) & "%' "
                End If

                ' The customer, doctor and insurance conditions read the hidden code fields, not
                ' the visible text boxes, so only a code stored in the hidden field limits the
                ' search.
                If HidCustCode.Value.Trim.Length > 0 Then
                    strcon = strcon & "    AND billmast.cu_code LIKE '%" & SqlText(HidCustCode.Value.Trim) & "%' "
                End If
                If txtPtName.Value.Trim.Length > 0 Then
                    strcon = strcon & "     AND upper(PTC_NAME) LIKE '%" & SqlText(txtPtName.Value.Trim.ToUpper) & "%' "
                End If
                If HidDoctor.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND billmast.DO_CODE LIKE '%" & SqlText(HidDoctor.Value.Trim) & "%' "
                End If
                If HidInsurance.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND in_code LIKE '%" & SqlText(HidInsurance.Value.Trim) & "%' "
                End If
                ' Every mode adds one bill-serial subquery on testresult. With the pending box
                ' checked, it keeps bills that have at least one test whose TSC_ENTERED is null or
                ' 'N'. The hospital condition below is appended inside the same subquery, and the
                ' parenthesis is closed after it.
                If chkpendingResult.Checked = True Then
                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE NVL (TSC_ENTERED, 'N') = 'N'  "
                    If cmbClinic.Value <> "" Then
                        ' If the chosen hospital is the session's own (compared
                        ' case-insensitively), tests must be at that hospital's lab outlet and
                        ' come from the session lab. For any other hospital, the sample must also
                        ' be delivered and the test checked. Example with session lab L1 and
                        ' hospital H2: LABOUTLET equals H2's outlet, TSC_FRLABOUTLET is 'L1', and
                        ' TSC_SMPDELIVERED and Tsc_Checked are both 'Y'.
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y' "
                        End If
                    Else
                        ' With no hospital chosen, a test belongs to the session lab in two cases:
                        ' its sample is delivered and LABOUTLET is that lab, or its sample is not
                        ' delivered and TSC_FRLABOUTLET is that lab. The CASE yields 1 for either
                        ' and 0 otherwise. NVL makes a null delivery flag count as 'N'.
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                Else
                    ' Without the pending box, the subquery starts with a bare WHERE, which is why
                    ' the hospital fragments in this branch have no leading AND. Keep both sets of
                    ' fragments in step when editing either one.
                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "     (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If

                ' A chosen test adds a second subquery requiring a test line with that
                ' TSC_PDCODESUB, under the same hospital rules. The bill must therefore contain
                ' that exact test at the relevant lab.
                If HidTestname.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND bmc_slno IN (SELECT bmc_slno FROM testresult WHERE TSC_PDCODESUB = '" & SqlText(HidTestname.Value.Trim) & "' "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If
                If txtpolicyNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND INS_POLICYNO LIKE '%" & SqlText(txtpolicyNo.Value.Trim) & "%' "
                End If
                If txtSampleNo.Value.Trim.Length > 0 Then
                    ' Sample number is compared exactly, even in this mode.
                    strcon = strcon & "      and  bmc_slno in (select TESTRESULT.BMC_SLNO from testresult where  testresult.SMC_SLNO = '" & SqlText(txtSampleNo.Value.Trim) & "') "
                End If
                ''Address Search New
                If txtAdd2.Value.Trim.Length > 0 Then
                    ' One address text is matched against both address columns, so a hit in either
                    ' line keeps the bill.
                    strcon = strcon + "   AND (UPPER(billmast.BMC_LOADD2) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' OR UPPER(billmast.BMC_LOADD1) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' )"
                End If
                ''Mobile Search New
                If txtMobile.Value.Trim.Length > 0 Then
                    ' Uses the bill's own mobile number when it is not null; otherwise the
                    ' patient's stored mobile is looked up by PT_NO.
                    strcon = strcon + "   AND  nvl(billmast.BMC_MOBILENO,nvl((select PTC_MOBILE from PATIENT where PATIENT.PT_NO    =billmast.pt_no),'')) LIKE '%" & SqlText(txtMobile.Value.Trim) & "%' "
                End If

            ElseIf Str_SearchType = "ED" Then
                strcon = ""
                If txtPtNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND billmast.PT_NO LIKE '%" & SqlText(txtPtNo.Value.Trim) & "' "
                End If
                If txtserviceno.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND (SELECT UPPER(PATIENT.PTC_SERVNO) FROM PATIENT WHERE PATIENT.PT_NO    =billmast.PT_NO ) LIKE '%" & SqlText(txtserviceno.Value.Trim.ToUpper) & "%' "
                End If

                If txtBillNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND bm_no LIKE '%" & SqlText(txtBillNo.Value.Trim) & "' "
                End If

                If HidCustCode.Value.Trim.Length > 0 Then
                    strcon = strcon & "    AND billmast.cu_code LIKE '%" & SqlText(HidCustCode.Value.Trim) & "' "
                End If
                If txtPtName.Value.Trim.Length > 0 Then
                    strcon = strcon & "     AND upper(PTC_NAME) LIKE '%" & SqlText(txtPtName.Value.Trim.ToUpper) & "%' "
                End If
                If HidDoctor.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND billmast.DO_CODE LIKE '%" & SqlText(HidDoctor.Value.Trim) & "' "
                End If
                If HidInsurance.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND in_code LIKE '%" & SqlText(HidInsurance.Value.Trim) & "' "
                End If
                If chkpendingResult.Checked = True Then
                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE NVL (TSC_ENTERED, 'N') = 'N'  "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                Else
                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "     (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If

                If HidTestname.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND bmc_slno IN (SELECT bmc_slno FROM testresult WHERE TSC_PDCODESUB = '" & SqlText(HidTestname.Value.Trim) & "' "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If
                If txtpolicyNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND INS_POLICYNO LIKE '%" & SqlText(txtpolicyNo.Value.Trim) & "' "
                End If
                If txtSampleNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "      and  bmc_slno in (select TESTRESULT.BMC_SLNO from testresult where  testresult.SMC_SLNO = '" & SqlText(txtSampleNo.Value.Trim) & "') "
                End If
                ''Address Search New
                If txtAdd2.Value.Trim.Length > 0 Then
                    strcon = strcon + "   AND (UPPER(billmast.BMC_LOADD2) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' OR UPPER(billmast.BMC_LOADD1) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' )"
                End If
                ''Mobile Search New
                If txtMobile.Value.Trim.Length > 0 Then
                    strcon = strcon + "   AND nvl(billmast.BMC_MOBILENO,nvl((select PTC_MOBILE from PATIENT where PATIENT.PT_NO    =billmast.pt_no),'')) LIKE '%" & SqlText(txtMobile.Value.Trim) & "%' "
                End If

            ElseIf Str_SearchType = "EX" Then
                strcon = ""
                If txtPtNo.Value.Trim.Length > 0 Then
                    ' "EX" requires codes and numbers to equal the trimmed text exactly; patient
                    ' name still uses a both-sided LIKE.
                    strcon = strcon & "   AND billmast.PT_NO = '" & SqlText(txtPtNo.Value.Trim) & "' "
                End If
                If txtserviceno.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND (SELECT UPPER(PATIENT.PTC_SERVNO) FROM PATIENT WHERE PATIENT.PT_NO    =billmast.PT_NO ) LIKE '%" & SqlText(txtserviceno.Value.Trim.ToUpper) & "%' "
                End If
                If txtBillNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND bm_no = '" & SqlText(txtBillNo.Value.Trim) & "' "
                End If

                If HidCustCode.Value.Trim.Length > 0 Then
                    strcon = strcon & "    AND billmast.cu_code = '" & SqlText(HidCustCode.Value.Trim) & "' "
                End If
                If txtPtName.Value.Trim.Length > 0 Then
                    strcon = strcon & "     AND upper(PTC_NAME) LIKE '%" & SqlText(txtPtName.Value.Trim.ToUpper) & "%' "
                End If
                If HidDoctor.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND billmast.DO_CODE = '" & SqlText(HidDoctor.Value.Trim) & "' "
                End If
                If HidInsurance.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND in_code = '" & SqlText(HidInsurance.Value.Trim) & "' "
                End If
                If chkpendingResult.Checked = True Then
                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE NVL (TSC_ENTERED, 'N') = 'N'  "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                Else

                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "     (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If

                If HidTestname.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND bmc_slno IN (SELECT bmc_slno FROM testresult WHERE TSC_PDCODESUB = '" & SqlText(HidTestname.Value.Trim) & "' "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If
                If txtpolicyNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND INS_POLICYNO = '" & SqlText(txtpolicyNo.Value.Trim) & "' "
                End If
                If txtSampleNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "      and  bmc_slno in (select TESTRESULT.BMC_SLNO from testresult where  testresult.SMC_SLNO = '" & SqlText(txtSampleNo.Value.Trim) & "') "
                End If
                ''Address Search New
                If txtAdd2.Value.Trim.Length > 0 Then
                    strcon = strcon + "   AND (UPPER(billmast.BMC_LOADD2) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' OR UPPER(billmast.BMC_LOADD1) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' )"
                End If
                ''Mobile Search New
                If txtMobile.Value.Trim.Length > 0 Then
                    strcon = strcon + "   AND nvl(billmast.BMC_MOBILENO,nvl((select PTC_MOBILE from PATIENT where PATIENT.PT_NO    =billmast.pt_no),'')) LIKE '%" & SqlText(txtMobile.Value.Trim) & "%' "
                End If

            ElseIf Str_SearchType = "ST" Then
                strcon = ""
                If txtPtNo.Value.Trim.Length > 0 Then
                    ' "ST" puts % only at the end, so values must begin with the typed text: 123
                    ' matches 1234 but not A0123.
                    strcon = strcon & "   AND billmast.PT_NO LIKE '" & SqlText(txtPtNo.Value.Trim) & "%' "
                End If
                If txtserviceno.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND (SELECT UPPER(PATIENT.PTC_SERVNO) FROM PATIENT WHERE PATIENT.PT_NO    =billmast.PT_NO ) LIKE '%" & SqlText(txtserviceno.Value.Trim.ToUpper) & "%' "
                End If

                If txtBillNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "   AND bm_no LIKE '" & SqlText(txtBillNo.Value.Trim) & "%' "
                End If

                If HidCustCode.Value.Trim.Length > 0 Then
                    strcon = strcon & "    AND billmast.cu_code LIKE '" & SqlText(HidCustCode.Value.Trim) & "%' "
                End If
                If txtPtName.Value.Trim.Length > 0 Then
                    strcon = strcon & "     AND upper(PTC_NAME) LIKE '%" & SqlText(txtPtName.Value.Trim.ToUpper) & "%' "
                End If
                If HidDoctor.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND billmast.DO_CODE LIKE '" & SqlText(HidDoctor.Value.Trim) & "%' "
                End If
                If HidInsurance.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND in_code LIKE '" & SqlText(HidInsurance.Value.Trim) & "%' "
                End If
                If chkpendingResult.Checked = True Then
                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE NVL (TSC_ENTERED, 'N') = 'N'  "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                Else

                    strcon = strcon & "       AND billmast.bmc_slno IN (SELECT bmc_slno FROM(testresult) WHERE "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "           testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "     (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If

                If HidTestname.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND bmc_slno IN (SELECT bmc_slno FROM testresult WHERE TSC_PDCODESUB = '" & SqlText(HidTestname.Value.Trim) & "' "
                    If cmbClinic.Value <> "" Then
                        If cmbClinic.Value.Trim.ToUpper = Session("HoCode").ToString.ToUpper Then
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'   "
                        Else
                            strcon = strcon & "       AND    testresult.LABOUTLET= (select laboutlet from multihospital where mh_code='" & SqlText(cmbClinic.Value) & "') AND testresult.TSC_FRLABOUTLET       ='" & SqlText(Session("LbCode")) & "'  AND  NVL(testresult.TSC_SMPDELIVERED,'N')='Y' AND NVL(testresult.Tsc_Checked,'N')='Y'  "
                        End If
                    Else
                        strcon = strcon & "    AND (case when (NVL(testresult.TSC_SMPDELIVERED,'N')='Y') and (testresult.LABOUTLET            ='" & SqlText(Session("LbCode")) & "') then 1 when (NVL(testresult.TSC_SMPDELIVERED,'N') <>'Y') and  (testresult.TSC_FRLABOUTLET='" & SqlText(Session("LbCode")) & "') then 1 else 0  end) = 1 "
                    End If
                    strcon = strcon & "     ) "
                End If
                If txtpolicyNo.Value.Trim.Length > 0 Then
                    strcon = strcon & "      AND INS_POLICYNO LIKE '" & SqlText(txtpolicyNo.Value.Trim) & "%' "
                End If
                If txtSampleNo.Value.Trim.Length > 0 Then
                    strcon = strcon & " and  bmc_slno in (select TESTRESULT.BMC_SLNO from testresult where  testresult.SMC_SLNO = '" & SqlText(txtSampleNo.Value.Trim) & "') "
                End If
                ''Address Search New
                If txtAdd2.Value.Trim.Length > 0 Then
                    strcon = strcon + "   AND (UPPER(billmast.BMC_LOADD2) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' OR UPPER(billmast.BMC_LOADD1) LIKE '%" & SqlText(txtAdd2.Value.Trim.ToUpper) & "%' )"
                End If
                ''Mobile Search New
                If txtMobile.Value.Trim.Length > 0 Then
                    strcon = strcon + "   AND nvl(billmast.BMC_MOBILENO,nvl((select PTC_MOBILE from PATIENT where PATIENT.PT_NO    =billmast.pt_no),'')) LIKE '%" & SqlText(txtMobile.Value.Trim) & "%' "
                End If
            End If


            ' The raw hospital value, which may be the empty placeholder, is passed to the data
            ' layer as well as being used in strcon.
            LabOutlet = cmbClinic.Value

            ' objdtDateFrom and objdtDateTo are only assigned when the date box is checked.
            dt = lRes.GetTestStatusBillDetails(Session("HoCode"), objdtDateFrom, objdtDateTo, strcon, intIncludeDate, LabOutlet)

            ' When rows come back, the no-data panel is hidden. The detail list is emptied in both
            ' cases, so every new search starts with no bill selected.
            If dt.Rows.Count > 0 Then

                RptTestStatusMainList.DataSource = dt
                RptTestStatusMainList.DataBind()

                rptDetails.DataSource = Nothing
                rptDetails.DataBind()
                _genFn.RunScript(Me, "$('#divNoData').hide();", True)

            Else

                RptTestStatusMainList.DataSource = Nothing
                RptTestStatusMainList.DataBind()

                _genFn.RunScript(Me, "$('#divNoData').show();", True)

                rptDetails.DataSource = Nothing
                rptDetails.DataBind()

            End If


        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error on load repeater');", True)
        End Try


    End Sub

    ''' <summary>
    ''' Normalises the typed patient number through PatientNumberConvert and mirrors it into
    ''' hdnptno, so both fields hold the same converted text before the search. Page_Load's "RE"
    ''' path also calls this handler, passing Nothing arguments that it never reads.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        If txtPtNo.Value.Trim.Length > 0 Then
            Dim pbll As New PatientBLL

            txtPtNo.Value = pbll.PatientNumberConvert(txtPtNo.Value)
            hdnptno.Value = txtPtNo.Value
            txtPtNo.Value = hdnptno.Value
        End If
        FillMainRepeater()

    End Sub

    ''' <summary>
    ''' Formats a data value as dd/MM/yyyy with a 12-hour clock and AM/PM in invariant culture; a
    ''' database null gives an empty string. For example, a time of 14:05:09 shows as 02:05:09 PM. A
    ''' non-null value that is not a date makes CDate throw.
    ''' </summary>
    Public Function NullCheckDate(ByVal myValue As Object) As String
        If IsDBNull(myValue) Then
            Return ""
        Else
            Dim str As String = CDate(myValue).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
            Return str
        End If
    End Function

    ''' <summary>
    ''' First resets every row to the plain style, then highlights only the clicked row, so at most
    ''' one bill appears selected after each command.
    ''' </summary>
    Protected Sub RptTestStatusMainList_ItemCommand(ByVal [source] As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptTestStatusMainList.ItemCommand


        For Each rpIt As RepeaterItem In RptTestStatusMainList.Items
            Dim ttr1 = DirectCast(rpIt.FindControl("TrRow"), HtmlTableRow)
            ttr1.Style.Add("background-color", "rgba(243, 243, 243, 0.73)")
            ttr1.Style.Add("font-weight", "normal")


            Dim ttd As HtmlInputText = DirectCast(rpIt.FindControl("txtmhcalias"), HtmlInputText)
            ttd.Style.Add("background-color", "rgba(243, 243, 243, 0.73)")
            ttd.Style.Add("font-weight", "normal")
        Next

        If e.CommandName = "FILL" Then
            ' The command argument is the bill serial. The row's hidden patient number, bill
            ' number and e-mail are passed along so the detail load can decide whether to show the
            ' mail button.
            FillDetailRpeater(e.CommandArgument, DirectCast(e.Item.FindControl("hidPtno"), HtmlInputHidden).Value, DirectCast(e.Item.FindControl("hidBmno"), HtmlInputHidden).Value, DirectCast(e.Item.FindControl("hdnEmailId"), HtmlInputHidden).Value)
            ' Saved in a page-level hidden field so that later radio changes can reload this
            ' bill's details without another row click.
            hidBmcSlnoCommon.Value = e.CommandArgument
            ' These two hidden values are the fallback name and e-mail that
            ' btnMailSend_ServerClick uses when the patient lookup returns no row.
            hdnCommonEmailId.Value = DirectCast(e.Item.FindControl("hdnEmailId"), HtmlInputHidden).Value
            hdnCommonPtname.Value = DirectCast(e.Item.FindControl("hdnpatientName"), HtmlInputHidden).Value


            Dim ttr = DirectCast(e.Item.FindControl("TrRow"), HtmlTableRow)
            ttr.Style.Add("background-color", "rgba(255, 214, 139, 0.91)")

            ttr.Style.Add("font-weight", "bold")
            Dim ttd As HtmlInputText = DirectCast(e.Item.FindControl("txtmhcalias"), HtmlInputText)

            ttd.Style.Add("background-color", "rgba(255, 214, 139, 0.91)")
            ttd.Style.Add("font-weight", "bold")
            ttd.Style.Add("border", "none")
            ' Moves focus to the highlighted row's text box after the postback.
            ttd.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Loads the test lines for one or more bill serials and binds them through the selected status
    ''' filter. Comma lists become quote-separated lists: "101,102" turns into 101','102, which
    ''' reads as the values '101' and '102' when placed between single quotes. hidPtNo and hidBmNo
    ''' are refreshed only when rows come back.
    ''' </summary>
    Private Sub FillDetailRpeater(ByVal BmcSlno As String, Optional ByVal ptno As String = "", Optional ByVal bmno As String = "", Optional ByVal EmailID As String = "")
        Try
            Dim lRes As New LabResultBLL
            Dim dt As New DataTable
            Dim strBMCSLNO, strPtno, LabOutlet, StrBmno As String
            strBMCSLNO = ""
            strPtno = ""
            StrBmno = ""

            If BmcSlno.Trim <> "" Then
                ' The serial list has its quotes doubled by SqlText before the commas are
                ' replaced. The order matters: doubling afterwards would also double the inserted
                ' quotes.
                strBMCSLNO = SqlText(BmcSlno).Replace(",", "','")
            End If
            If ptno.Trim <> "" Then
                strPtno = ptno.Replace(",", "','")
            End If
            If bmno.Trim <> "" Then
                StrBmno = bmno.Replace(",", "','")
            End If

            If EmailID <> "" Then
                ' Only the first address of a comma-separated list is kept for the mail-button
                ' decision.
                Dim arr() = EmailID.Split(","c)
                EmailID = arr(0)
            End If
            ' Uses the same hospital value as the main search; the detail query also receives the
            ' session lab code.
            LabOutlet = cmbClinic.Value

            dt = lRes.GetTestStatusResultDetails(Session("HoCode"), strBMCSLNO, Session("LbCode"), LabOutlet)

            If dt.Rows.Count > 0 Then
                ' Kept for later reloads by the status radios and for the mail handler.
                hidPtNo.Value = strPtno.Trim
                hidBmNo.Value = StrBmno.Trim

                Dim pbll As New PatientBLL
                ' With a patient number, the mail button follows the patient record (it is hidden
                ' when PTC_EMAIL is null). Without one, it follows the e-mail passed in.
                ' Radio-change reloads never pass an e-mail, so on that path the button is hidden.
                If strPtno.Trim.Length > 0 Then
                    Dim ptdt As DataTable
                    ptdt = New DataTable
                    ptdt = pbll.GetPatientById(strPtno, "", "", "", "")
                    If IsDBNull(ptdt.Rows(0)("PTC_EMAIL")) = True Then
                        _genFn.RunScript(Me, "$('#DivMailBtn').hide();", True)
                    Else
                        _genFn.RunScript(Me, "$('#DivMailBtn').show();", True)
                    End If
                ElseIf EmailID = "" Then
                    _genFn.RunScript(Me, "$('#DivMailBtn').hide();", True)
                Else
                    _genFn.RunScript(Me, "$('#DivMailBtn').show();", True)
                End If
                _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)

                ' Each radio applies a DataTable.Select filter on status flags, and a filter with
                ' no matches shows the no-detail panel instead of an empty list. For example,
                ' radPriPending keeps rows with TSC_PRINTED 'N', and radVerPending keeps rows
                ' whose TSC_CHECKED is not 'Y'.
                If radAll.Checked Then
                    rptDetails.DataSource = dt
                    rptDetails.DataBind()
                ElseIf radPriPending.Checked Then
                    ' The filter runs once to count and again to bind. DataTable.Select returns a
                    ' DataRow array, which the repeater binds the same way as a table.
                    If (From n As DataRow In dt.Select("TSC_PRINTED='N'")).Count > 0 Then
                        _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)
                        rptDetails.DataSource = dt.Select("TSC_PRINTED='N'")
                        rptDetails.DataBind()
                    Else
                        rptDetails.DataSource = Nothing
                        rptDetails.DataBind()
                        _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)
                    End If
                ElseIf radProResult.Checked Then
                    If (From n As DataRow In dt.Select("TSC_CHECKED='P'")).Count > 0 Then
                        _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)
                        rptDetails.DataSource = dt.Select("TSC_CHECKED='P'")
                        rptDetails.DataBind()
                    Else
                        rptDetails.DataSource = Nothing
                        rptDetails.DataBind()
                        _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)
                    End If
                ElseIf radresultPending.Checked Then
                    ' Result pending combines two conditions: not checked ('Y') and not entered
                    ' ('N').
                    If (From n As DataRow In dt.Select("TSC_CHECKED<>'Y' AND TSC_ENTERED='N'")).Count > 0 Then
                        _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)
                        rptDetails.DataSource = dt.Select("TSC_CHECKED<>'Y' AND TSC_ENTERED='N'")
                        rptDetails.DataBind()
                    Else
                        rptDetails.DataSource = Nothing
                        rptDetails.DataBind()
                        _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)
                    End If
                ElseIf radSamplePending.Checked Then
                    If (From n As DataRow In dt.Select("TSC_samplecollected='N'")).Count > 0 Then
                        _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)
                        rptDetails.DataSource = dt.Select("TSC_samplecollected='N'")
                        rptDetails.DataBind()
                    Else
                        rptDetails.DataSource = Nothing
                        rptDetails.DataBind()
                        _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)
                    End If
                ElseIf radVerPending.Checked Then
                    If (From n As DataRow In dt.Select("TSC_CHECKED<>'Y'")).Count > 0 Then
                        _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)
                        rptDetails.DataSource = dt.Select("TSC_CHECKED<>'Y'")
                        rptDetails.DataBind()
                    Else
                        rptDetails.DataSource = Nothing
                        rptDetails.DataBind()
                        _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)
                    End If
                Else
                    ' When no radio is checked, the "All" radio is set and every row is shown.
                    radAll.Checked = True
                    rptDetails.DataSource = dt
                    rptDetails.DataBind()
                End If
            Else

                _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)

                rptDetails.DataSource = Nothing
                rptDetails.DataBind()

            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error on load detailed repeater');", True)

        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all six status radios. In patient mode (both patient boxes filled), the
    ''' bill serials come from hdnbmcslno and replace the last clicked row's serial. Otherwise the
    ''' serial saved by the row command is reused. With no serial at all, the detail list is
    ''' cleared.
    ''' </summary>
    Protected Sub radPriPending_CheckedChanged(sender As Object, e As EventArgs) Handles radAll.CheckedChanged, radSamplePending.CheckedChanged, radresultPending.CheckedChanged, radVerPending.CheckedChanged, radPriPending.CheckedChanged, radProResult.CheckedChanged

        If txtPtNo.Value <> "" And hdnptno.Value <> "" Then

            hidBmcSlnoCommon.Value = hdnbmcslno.Value

        End If


        If hidBmcSlnoCommon.Value.Trim.Length > 0 Then
            _genFn.RunScript(Me, "$('#DivNoDetailData').hide();", True)

            ' No e-mail argument is passed, so FillDetailRpeater decides on the mail button from
            ' the patient number alone.
            FillDetailRpeater(hidBmcSlnoCommon.Value.Trim, hidPtNo.Value.Trim, hidBmNo.Value.Trim)

        Else


            _genFn.RunScript(Me, "$('#DivNoDetailData').show();", True)

            rptDetails.DataSource = Nothing
            rptDetails.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Only the "View" command builds print data; any other command just re-applies the client
    ''' highlight.
    ''' </summary>
    Protected Sub rptDetails_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptDetails.ItemCommand

        Try
            If e.CommandName = "View" Then

                Dim getPrintDt As New DataTable
                Dim getPrintDr As DataRow
                getPrintDt.Columns.Add("BmcSlno")
                getPrintDt.Columns.Add("BmcCnt")
                getPrintDt.Columns.Add("BmNo")
                getPrintDt.Columns.Add("PdCode")
                getPrintDt.Columns.Add("PdSubCode")
                getPrintDt.Columns.Add("REPTYPE")
                getPrintDt.Columns.Add("PGCODE")
                getPrintDt.Columns.Add("SMC_SLNO")

                getPrintDr = getPrintDt.NewRow

                ' Every key column except the sample serial must be non-empty. The first empty one
                ' throws; the catch logs it and shows the view error, and no preview opens.
                If DirectCast(e.Item.FindControl("HidBmcSlno"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("BmcSlno") = DirectCast(e.Item.FindControl("HidBmcSlno"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("Bill Sl# Not Found !'")
                End If

                If DirectCast(e.Item.FindControl("hidBmcCnt"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("BmcCnt") = DirectCast(e.Item.FindControl("hidBmcCnt"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("BMC_CNT Not Found !")
                End If

                If DirectCast(e.Item.FindControl("hidBmno"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("BmNo") = DirectCast(e.Item.FindControl("hidBmno"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("Bill No Not Found !")
                End If

                If DirectCast(e.Item.FindControl("hidPdCode"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("PdCode") = DirectCast(e.Item.FindControl("hidPdCode"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("Result Main Procedure Not Found !")
                End If

                If DirectCast(e.Item.FindControl("hidPdCodeSub"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("PdSubCode") = DirectCast(e.Item.FindControl("hidPdCodeSub"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("Result Test Not Found !")
                End If

                If DirectCast(e.Item.FindControl("hidReporttype"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("REPTYPE") = DirectCast(e.Item.FindControl("hidReporttype"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("Result Type Not Found !")
                End If

                If DirectCast(e.Item.FindControl("hidProGroup"), HtmlInputHidden).Value.Trim.Length > 0 Then
                    getPrintDr("PGCODE") = DirectCast(e.Item.FindControl("hidProGroup"), HtmlInputHidden).Value.Trim()
                Else
                    Throw New Exception("Procedure Group Not Found !")
                End If

                ' The sample serial is copied even when it is empty.
                getPrintDr("SMC_SLNO") = DirectCast(e.Item.FindControl("hidSmcSlno"), HtmlInputHidden).Value.Trim()


                getPrintDt.Rows.Add(getPrintDr)


                Dim strLink As String
                strLink = "../LabResult/ResultPrintPreview.aspx?Page=ResultPrint"
                ' The preview page reads its rows from Session("PrintData"), so the value is
                ' stored before the script that opens it. A later View, print or mail selection
                ' overwrites it.
                Session("PrintData") = getPrintDt


                ' The table always holds exactly one row at this point, because every path without
                ' a row has already thrown.
                If getPrintDt.Rows.Count > 0 Then
                    ''No need to update print status in this screen'
                    _genFn.RunScript(Me, "PrintPreview('" & strLink & "');", False)
                End If

            End If
            ' Re-applies the client highlight after the postback; it is skipped when an exception
            ' jumps to the catch.
            _genFn.RunScript(Me, "highlighttd();", True)


        Catch ex As Exception
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error on load view result ');", True)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares a mail confirmation for the ticked detail rows. It gathers their keys into
    ''' Session("PrintData"), resolves the patient's name and e-mail, and validates the address. It
    ''' then writes a summary table with send and cancel buttons into DivMailConfirm and opens the
    ''' dialog.
    ''' </summary>
    Protected Sub btnMailSend_ServerClick(sender As Object, e As EventArgs) Handles btnMailSend.ServerClick
        Try

            Dim strPatno As String = hidPtNo.Value.Trim()
            Dim DistBmno As String = ""
            Dim DivContent As New StringBuilder
            Dim pbll As New PatientBLL
            Dim ptdt As New DataTable
            ' Without a patient number, ptdt stays an empty table, so the name and e-mail fall
            ' back to the hidden values saved when a bill row was clicked.
            If strPatno.ToString.Trim.Length > 0 Then
                ptdt = pbll.GetPatientById(strPatno, "", "", "", "")
            End If

            Dim StrPatName As String = ""
            Dim StrEmailId As String = ""
            Dim DtRptDetails As DataTable
            Dim drRptDetails As DataRow

            ' Uses the first patient row. A null name or e-mail becomes an empty string through
            ' ToString.
            If ptdt.Rows.Count > 0 Then
                StrPatName = ptdt.Rows(0)("PTC_PTNAME").ToString
                StrEmailId = ptdt.Rows(0)("PTC_EMAIL").ToString
            Else
                StrPatName = hdnCommonPtname.Value
                StrEmailId = hdnCommonEmailId.Value
            End If

            DtRptDetails = New DataTable
            DtRptDetails.Columns.Add("BmcSlno")
            DtRptDetails.Columns.Add("BmcCnt")
            DtRptDetails.Columns.Add("BmNo")
            DtRptDetails.Columns.Add("PdCode")
            DtRptDetails.Columns.Add("PdSubCode")
            DtRptDetails.Columns.Add("REPTYPE")
            DtRptDetails.Columns.Add("PGCODE")
            DtRptDetails.Columns.Add("SMC_SLNO")

            ' The chkMail boxes decide which test lines are included. All eight key columns are
            ' copied as they are, without the emptiness checks used by the View command.
            For Each rpit As RepeaterItem In rptDetails.Items

                If DirectCast(rpit.FindControl("chkMail"), CheckBox).Checked Then

                    drRptDetails = DtRptDetails.NewRow


                    drRptDetails("BmcSlno") = DirectCast(rpit.FindControl("HidBmcSlno"), HtmlInputHidden).Value
                    drRptDetails("BmcCnt") = DirectCast(rpit.FindControl("hidBmcCnt"), HtmlInputHidden).Value
                    drRptDetails("BmNo") = DirectCast(rpit.FindControl("hidBmno"), HtmlInputHidden).Value
                    drRptDetails("PdCode") = DirectCast(rpit.FindControl("hidPdCode"), HtmlInputHidden).Value
                    drRptDetails("PdSubCode") = DirectCast(rpit.FindControl("hidPdCodeSub"), HtmlInputHidden).Value
                    drRptDetails("REPTYPE") = DirectCast(rpit.FindControl("hidReporttype"), HtmlInputHidden).Value
                    drRptDetails("PGCODE") = DirectCast(rpit.FindControl("hidProGroup"), HtmlInputHidden).Value
                    drRptDetails("SMC_SLNO") = DirectCast(rpit.FindControl("hidSmcSlno"), HtmlInputHidden).Value


                    DtRptDetails.Rows.Add(drRptDetails)
                    ' AcceptChanges after each add marks the rows unchanged; the later steps only
                    ' read the table.
                    DtRptDetails.AcceptChanges()

                End If

            Next

            If DtRptDetails.Rows.Count > 0 Then
                ' The selection is stored before the e-mail checks, so Session("PrintData")
                ' already holds it even when the method stops for a missing or invalid address.
                Session("PrintData") = DtRptDetails
                ' Several lines can share one bill, so distinct bill numbers are taken from the
                ' selection and joined with commas: lines from bills B1, B1 and B2 give "B1,B2".
                ' For a single line, the bill number from hidBmNo is shown instead.
                If DtRptDetails.Rows.Count > 1 Then
                    Dim view1 As New DataView(DtRptDetails)
                    ' ToTable keeps only the distinct "Bmno" column. Column lookup falls back to a
                    ' case-insensitive match, so it finds "BmNo", and the loop reads that column
                    ' back.
                    DtRptDetails = view1.ToTable(True, "Bmno")
                    view1.Dispose()
                    For i As Integer = 0 To DtRptDetails.Rows.Count - 1
                        ' The comma is added only after the first number, so the result has no
                        ' leading or trailing comma.
                        If Not Trim(DistBmno) = "" Then
                            DistBmno = DistBmno & "," & DtRptDetails.Rows(i)("BmNo").ToString
                        Else
                            DistBmno = DistBmno & DtRptDetails.Rows(i)("BmNo").ToString
                        End If
                    Next

                Else
                    DistBmno = hidBmNo.Value.Trim()

                End If
            Else
                ' Focus goes to the first detail row's checkbox through its generated client id.
                _genFn.RunScript(Me, "ShowError('Warning','Please select a result ');$('#rptDetails_chkMail_0').focus();", True)
                _genFn.RunScript(Me, "$('#DivMailBtn').show();", True)
                Exit Sub
            End If


            ' An empty address stops with a warning; a non-empty one must also pass
            ' IsValidEmailFormat.
            If StrEmailId.Trim = "" Then
                _genFn.RunScript(Me, "ShowError('Warning','No email address is given against patient ');", False)
                Exit Sub
            Else
                If IsValidEmailFormat(StrEmailId.Trim) = False Then
                    _genFn.RunScript(Me, "ShowError('Warning','Not a valid  email address is given against patient ');", False)
                    ' The mail button is shown again so the user can retry after correcting the
                    ' address.
                    _genFn.RunScript(Me, "$('#DivMailBtn').show();", True)
                    Exit Sub

                End If
            End If


            ' Every patient value is HTML-encoded because it is written straight into InnerHtml.
            DivContent.Append("<table cellspace='0' cellpading='0' style='width: 100%;margin-top: 33px;min-height: 214px;'>")
            DivContent.Append("<tr>")
            DivContent.Append("<td style='width:30%' >Patient Name:</td>")
            DivContent.Append("<td style='width:70%'><b style=''>" & HttpUtility.HtmlEncode(StrPatName) & "</b></td>")
            DivContent.Append("</tr>")
            DivContent.Append("<tr>")
            DivContent.Append("<td style='width:30%'>Patient ID:</td>")
            DivContent.Append("<td style='width:70%'><b style=''>" & HttpUtility.HtmlEncode(strPatno) & "</b></td>")
            DivContent.Append("</tr>")
            DivContent.Append("<tr>")
            DivContent.Append("<td style='width:30%'>Email:</td>")
            DivContent.Append("<td style='width:70%'><b style=''>" & HttpUtility.HtmlEncode(StrEmailId) & "</b></td>")
            DivContent.Append("</tr>")
            DivContent.Append("<tr>")
            DivContent.Append("<td style='width:30%'>Bill#:</td>")
            DivContent.Append("<td><b style=''>" & HttpUtility.HtmlEncode(DistBmno.Trim()) & "</b></td>")
            DivContent.Append("</tr>")
            DivContent.Append("</table>")


            DivContent.Append("<div style='width:100%; background-color: #e6e6e6;'>")
            DivContent.Append("<div style='width: 100%;text-align:right;background-color: #e6e6e6;height: 30px;padding-top: 12px;margin-left: -6px;padding-left: 9px;'>")
            DivContent.Append("<input type='button' id='btnSend' style='min-width:100px;height:30px;' value='Send Mail' class='NewButton' title='Click here to send mail' />&nbsp;&nbsp;&nbsp;<input type='button' style='min-width:100px;height:30px;margin-right: 14px;' id='btnCancel' value='Cancel' class='NewButton' title='Click here to cancel' />")
            DivContent.Append("<div style='display:none;float: left;' id='DivSendingLoading'><img style='height: 18px;' src='../PP/img/loading.gif' id='imgloading' /><label>Sending Mail.....</label></div><div style='display:none;float: left;' id='DivSendingCompleted'>Sending Completed</div>")
            DivContent.Append("</div>")
            DivMailConfirm.InnerHtml = DivContent.ToString()
            ' This handler sends nothing itself; it only fills and opens the confirmation dialog.
            _genFn.RunScript(Me, "OpenMailDialog();", True)
            _genFn.RunScript(Me, "highlighttd();", True)

        Catch ex As Exception
            _genFn.RunScript(Me, "ShowError('Error','Error occured ');", False)
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Public Function IsValidEmailFormat(ByVal s As String) As Boolean
        Return Regex.IsMatch(s, "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$")
    End Function

    ''' <summary>
    ''' Collects the ticked detail lines in the same way as the mail button and opens the result
    ''' preview. With nothing ticked, it warns and stops.
    ''' </summary>
    Protected Sub btnTemtPrint_ServerClick(sender As Object, e As EventArgs) Handles btnTemtPrint.ServerClick


        Try

            Dim DtRptDetails As DataTable
            Dim drRptDetails As DataRow

            DtRptDetails = New DataTable
            DtRptDetails.Columns.Add("BmcSlno")
            DtRptDetails.Columns.Add("BmcCnt")
            DtRptDetails.Columns.Add("BmNo")
            DtRptDetails.Columns.Add("PdCode")
            DtRptDetails.Columns.Add("PdSubCode")
            DtRptDetails.Columns.Add("REPTYPE")
            DtRptDetails.Columns.Add("PGCODE")
            DtRptDetails.Columns.Add("SMC_SLNO")

            For Each rpit As RepeaterItem In rptDetails.Items

                If DirectCast(rpit.FindControl("chkMail"), CheckBox).Checked Then

                    drRptDetails = DtRptDetails.NewRow

                    drRptDetails("BmcSlno") = DirectCast(rpit.FindControl("HidBmcSlno"), HtmlInputHidden).Value
                    drRptDetails("BmcCnt") = DirectCast(rpit.FindControl("hidBmcCnt"), HtmlInputHidden).Value
                    drRptDetails("BmNo") = DirectCast(rpit.FindControl("hidBmno"), HtmlInputHidden).Value
                    drRptDetails("PdCode") = DirectCast(rpit.FindControl("hidPdCode"), HtmlInputHidden).Value
                    drRptDetails("PdSubCode") = DirectCast(rpit.FindControl("hidPdCodeSub"), HtmlInputHidden).Value
                    drRptDetails("REPTYPE") = DirectCast(rpit.FindControl("hidReporttype"), HtmlInputHidden).Value
                    drRptDetails("PGCODE") = DirectCast(rpit.FindControl("hidProGroup"), HtmlInputHidden).Value
                    drRptDetails("SMC_SLNO") = DirectCast(rpit.FindControl("hidSmcSlno"), HtmlInputHidden).Value


                    DtRptDetails.Rows.Add(drRptDetails)
                    DtRptDetails.AcceptChanges()

                End If

            Next

            If DtRptDetails.Rows.Count > 0 Then

                Dim strLink As String = ""
                Dim Mode As String = ""
                Mode = "P"
                ' This link is relative to the current folder, unlike the "../LabResult/" link
                ' used by the View command.
                strLink = "ResultPrintPreview.aspx?Page=ResultPreview"

                ' The final link is ResultPrintPreview.aspx?Page=ResultPreview&PrintStat=N&Mode=P.
                strLink = strLink + "&PrintStat=" & "N" & "&Mode=" & Mode
                Session("PrintData") = DtRptDetails
                _genFn.RunScript(Me, "PrintPreview('" & strLink & "');", True)

            Else
                _genFn.RunScript(Me, "ShowError('Warning','No result found ');", False)
                Exit Sub
            End If
            _genFn.RunScript(Me, "highlighttd();", True)

        Catch ex As Exception
            _genFn.RunScript(Me, "ShowError('Error','Failed to print page ');", False)
            _genFn.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Reloads details from the hidden bill-serial, patient-number and bill-number fields. No
    ''' e-mail is passed, so the mail button depends only on the patient number.
    ''' </summary>
    Protected Sub btnclicktbl_ServerClick(sender As Object, e As EventArgs) Handles btnclicktbl.ServerClick
        FillDetailRpeater(hdnbmcslno.Value, hdnptno.Value, hdnbmnumber.Value)
        _genFn.RunScript(Me, "highlighttd();", True)

    End Sub

    ''' <summary>
    ''' Hides the row-select checkbox column, in the header and in every data row, unless both
    ''' hdnptno and txtPtNo hold a value. Removing "display" before adding it keeps a single display
    ''' entry in each cell's style.
    ''' </summary>
    Protected Sub RptTestStatusMainList_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptTestStatusMainList.ItemDataBound

        If hdnptno.Value = "" Or txtPtNo.Value = "" Then
            If e.Item.ItemType = ListItemType.Header Then

                DirectCast(e.Item.FindControl("thchkselect"), HtmlTableCell).Style.Remove("display")
                DirectCast(e.Item.FindControl("thchkselect"), HtmlTableCell).Style.Add("display", "none")
            End If
            If e.Item.ItemType = ListItemType.AlternatingItem Or e.Item.ItemType = ListItemType.Item Then
                DirectCast(e.Item.FindControl("tdchkselect"), HtmlTableCell).Style.Remove("display")
                DirectCast(e.Item.FindControl("tdchkselect"), HtmlTableCell).Style.Add("display", "none")
            End If
        End If
    End Sub

End Class
