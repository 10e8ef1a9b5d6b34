' Web page that looks up a patient by ID, shows their name, gender/age and a contact number, and
' lists their visits or procedures for a date range in detailsGrid. Both btnSearch and btSave run
' LoadInPatientInfo and then BindGridview, and the chain stops only when the lookup throws. The
' rmbType choice (O or I) and the rmbShowType choice decide which data-layer query fills the grid
' and which columns RowDataBound hides. Every client-side message or setup call goes through
' RunScript.
Imports System.Web.UI
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.SqlDataLayer

Partial Public Class Insurance_Ins_AddProcRequest
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page-level instance, used by btnSearch_Click to normalise the typed patient number after a
    ''' successful lookup. LoadInPatientInfo makes its own local instance instead.
    ''' </summary>
    Dim ptBll As New PatientBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The date caption is set only on first load. On postbacks the label keeps whatever text
        ' it had.
        If Not IsPostBack Then
            detailsGrid.Visible = True
            If Me.rmbType.Text = "O" Then
                divDateIds.InnerText = "Visited Date"
            ElseIf Me.rmbType.Text = "I" Then
                divDateIds.InnerText = "Admitted Date"
            End If
        End If
        ' Registered on every request, postbacks included, so the client re-runs its date picker
        ' setup after each round trip.
        RunScript("DatePicker();")
        Dim genF As New GenFunction
        genF.CheckSession()
    End Sub
    Protected Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        If Me.txtPatientIds.Value <> "" Then
            If Not LoadInPatientInfo(txtPatientIds.Value) Then Exit Sub
            ' LoadInPatientInfo already writes the converted number back when the patient is
            ' found. This converts again from the trimmed value, so BindGridview filters on the
            ' normalised ID.
            Me.txtPatientIds.Value = ptBll.PatientNumberConvert(Me.txtPatientIds.Value.Trim())
            BindGridview()
            RunScript("$('#rmbType').trigger('change');")
        Else
            RunScript("ShowError('Warning','Please enter patient ID'); $('#rmbType').trigger('change');")
            Me.txtPatientIds.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Blanks the search inputs and patient labels, then asks the client to re-run validation.
    ''' Always returns True.
    ''' </summary>
    Private Function clearAll() As Boolean
        Me.txtPatientIds.Value = ""
        Me.txtReqDate.Value = ""
        Me.txtDoctor.Value = ""
        Me.hdnDoCode.Value = ""
        Me.divLbl_GenderAge.InnerText = ""
        Me.divLbl_PatientName.InnerText = ""
        Me.divLbl_AdmitDate.InnerText = ""
        RunScript("validation();")
        Return True
    End Function

    ''' <summary>False when the lookup fails: the details and the grid are then cleared.</summary>
    Private Function LoadInPatientInfo(ByVal patientNo As String) As Boolean
        ' Returns False only when an exception is thrown. A patient who is not found still returns
        ' True after the warning, so callers go on to bind the grid.
        Try
            Dim ptBll As New PatientBLL
            Dim dtPatientInfo As New System.Data.DataTable
            Dim genderAge As String = ""
            If patientNo <> "" Then
                ' The ID is normalised with PatientNumberConvert before the lookup, so differently
                ' formatted inputs reach the same record.
                dtPatientInfo = ptBll.GetPatientById(ptBll.PatientNumberConvert(patientNo), "", "", "", "")
                If Not (dtPatientInfo Is Nothing) AndAlso dtPatientInfo.Rows.Count > 0 Then
                    If dtPatientInfo.Rows.Count > 0 Then
                        Me.txtPatientIds.Value = ptBll.PatientNumberConvert(patientNo)
                        ' The mobile number is shown in divLbl_AdmitDate and kept in
                        ' Session("MobPat"). A DBNull mobile clears both, so an earlier patient's
                        ' value does not linger.
                        If Not IsDBNull(dtPatientInfo.Rows(0).Item("PTC_MOBILE")) Then
                            Me.divLbl_AdmitDate.InnerText = dtPatientInfo.Rows(0).Item("PTC_MOBILE")
                            Session("MobPat") = dtPatientInfo.Rows(0).Item("PTC_MOBILE")
                        Else
                            Me.divLbl_AdmitDate.InnerText = ""
                            Session("MobPat") = Nothing
                        End If
                        ' Builds a "gender/age" text from the non-null, positive age parts. For
                        ' example, GENDER "M", 34 years, 0 months and 5 days gives "M/" + "34Y " +
                        ' "5D" = "M/34Y 5D", with the zero month skipped.
                        genderAge = genderAge & dtPatientInfo.Rows(0).Item("GENDER") + "/"
                        If Not IsDBNull(dtPatientInfo.Rows(0).Item("PTN_YEARAGE")) AndAlso dtPatientInfo.Rows(0).Item("PTN_YEARAGE") > 0 Then
                            genderAge = genderAge + dtPatientInfo.Rows(0).Item("PTN_YEARAGE").ToString + "Y "
                        End If
                        If Not IsDBNull(dtPatientInfo.Rows(0).Item("PTN_MONTHAGE")) AndAlso dtPatientInfo.Rows(0).Item("PTN_MONTHAGE") > 0 Then
                            genderAge = genderAge + dtPatientInfo.Rows(0).Item("PTN_MONTHAGE").ToString + "M "
                        End If
                        If Not IsDBNull(dtPatientInfo.Rows(0).Item("PTN_DAYAGE")) AndAlso dtPatientInfo.Rows(0).Item("PTN_DAYAGE") > 0 Then
                            genderAge = genderAge + dtPatientInfo.Rows(0).Item("PTN_DAYAGE").ToString + "D"
                        End If
                        divLbl_GenderAge.InnerText = genderAge
                        Session("genderAge") = genderAge
                        divLbl_PatientName.InnerText = dtPatientInfo.Rows(0).Item("PTC_PTNAME")
                        Session("PatName") = dtPatientInfo.Rows(0).Item("PTC_PTNAME")
                        ' The patient's PT_NO is kept in a hidden field. Name and gender/age also
                        ' go into Session for use on later requests.
                        hdnPatientNo.Value = dtPatientInfo.Rows(0).Item("PT_NO")
                        Dim dtPatientInsurance As New DataTable
                    Else
                        RunScript("ShowError('Warning','Invalid patient ID');$('#rmbType').trigger('change');")
                    End If
                Else
                    RunScript("ShowError('Warning','Patient not found');$('#rmbType').trigger('change');")
                End If
            End If
        Catch ex As Exception
            ' On any failure the error is logged, and the labels, hidden patient number and grid
            ' are cleared. The client table setup is then re-run on the empty grid.
            Dim objgenFun = New GenFunction
            objgenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            divLbl_PatientName.InnerText = ""
            divLbl_GenderAge.InnerText = ""
            divLbl_AdmitDate.InnerText = ""
            hdnPatientNo.Value = ""
            detailsGrid.DataSource = Nothing
            detailsGrid.DataBind()
            RunScript("ShowError('Warning','Failed to load patient details');SetDatatableForRepeater();$('#rmbType').trigger('change');")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Each call registers a separate script block. The key mixes the current second with
    ''' Rnd(1500), so several calls in one request, or in the same second, get different keys and
    ''' are not dropped as duplicates.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            ' When requested, the script is deferred until the page is ready, and the rmbType
            ' change handler is fired afterwards.
            Script = "$(document).ready(function() {   " + Script + "});" + "$('#rmbType').trigger('change');"
        End If
        ScriptManager.RegisterClientScriptBlock(Page, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
    ''' <summary>
    ''' Same flow as btnSearch_Click but bound to btSave. The check below treats an empty value as
    ''' Nothing (VB string comparison), so a blank box or a single space gives the warning.
    ''' </summary>
    Protected Sub btnShow_Click(sender As Object, e As EventArgs) Handles btSave.Click

        If Me.txtPatientIds.Value = " " Or Me.txtPatientIds.Value = Nothing Then
            RunScript("ShowError('Warning','Please enter patient ID'); $('#rmbType').trigger('change');$('#txtPatientIds').focus();")
        Else
            If Not LoadInPatientInfo(Me.txtPatientIds.Value) Then Exit Sub
            BindGridview()
            RunScript("$('#rmbType').trigger('change');")
        End If
    End Sub
    ''' <summary>
    ''' Fills detailsGrid from the hidden from/to dates and the two radio lists. Returns True only
    ''' when at least one row is bound. Bad dates, no rows and exceptions show a warning and return
    ''' False.
    ''' </summary>
    Function BindGridview() As Boolean

        Dim objGenFun As New GenFunction
        Dim dateFrom As DateTime
        Dim dateTo As DateTime
        Try
            Dim visitDt As New DataTable
            Dim visitOpDt As New DataTable
            Dim visitIpDt As New DataTable
            Dim visitOpCheckDt As New DataTable
            Dim objInsuranceDAL As New InsuranceDAL
            Dim objInsuranceDomain As New InsuranceBLL
            Dim objOutpDomain As New OutPatientBLL

            Dim isAllProc = False
            ' Both hidden dates must parse as dd/MM/yyyy, for example "05/03/2024". Otherwise the
            ' method stops before any query runs.
            If Not (objGenFun.ConvertToDate(Me.hidSelectedDate.Value, dateFrom, "dd/MM/yyyy")) Then
                RunScript("ShowError('Warning','Invalid from date');$('#rmbType').trigger('change');")
                Return False
            End If
            If Not (objGenFun.ConvertToDate(Me.hidSelectedToDate.Value, dateTo, "dd/MM/yyyy")) Then
                RunScript("ShowError('Warning','Invalid to date');$('#rmbType').trigger('change');")
                Return False
            End If
            ' First show type with first visit type: the outpatient list for the chosen doctor, or
            ' "All" when no doctor code is set. This is filtered to the current patient and is the
            ' only path that sets isAllProc.
            If rmbShowType.Items(0).Selected Then
                If rmbType.Items(0).Selected Then
                    If Me.hdnDoCode.Value = "" Then
                        visitOpCheckDt = objInsuranceDomain.GetOutPatientList("All", dateFrom, dateTo, Me.txtPatientIds.Value, "", "", "", "")
                    Else

                        visitOpCheckDt = objInsuranceDomain.GetOutPatientList(Me.hdnDoCode.Value, dateFrom, dateTo, Me.txtPatientIds.Value, "", "", "", "")


                    End If

                    If (Not visitOpCheckDt.Rows Is Nothing) AndAlso visitOpCheckDt.Rows.Count > 0 Then
                        ' Quotes in the ID are doubled so the value stays a valid string literal
                        ' in the DataTable.Select filter. If no row matches, visitDt stays an
                        ' empty new table and the "No data available" branch runs.
                        If visitOpCheckDt.Select("pt_no =" + "'" + Me.txtPatientIds.Value.Replace("'", "''") + "'").Length > 0 Then
                            visitOpDt = visitOpCheckDt.Select("pt_no =" + "'" + Me.txtPatientIds.Value.Replace("'", "''") + "'").CopyToDataTable()
                            Dim distinctList As DataView = visitOpDt.DefaultView
                            Dim distinctValues As Object() = distinctList.ToTable(True, "pt_no").Rows.OfType(Of DataRow)().Select(Function(x) x(0) + "").ToArray()
                            ' Adds a serial-number column at position 0 and numbers the rows from
                            ' 1, so three matches get 1, 2 and 3.
                            visitOpDt.Columns.Add("slno").SetOrdinal(0)
                            For i = 0 To visitOpDt.Rows.Count - 1
                                visitOpDt.Rows(i)(0) = i + 1
                            Next
                            visitDt = visitOpDt
                            isAllProc = True
                        End If

                    End If

                ElseIf rmbType.Items(1).Selected Then
                    ' This branch is reached only with the first show type and the second visit
                    ' type, so the IIf calls here yield "V" and "IP".
                    visitDt = objInsuranceDomain.GetProcedureDetailsByVisit(Me.txtPatientIds.Value, dateFrom, dateTo, Me.hdnDoCode.Value, IIf(rmbShowType.Items(0).Selected, "V", "R"), IIf(rmbType.Items(0).Selected, "OP", "IP"))
                End If
            Else
                ' Any other show type: "R" is passed, with "OP" or "IP" taken from rmbType.
                visitDt = objInsuranceDomain.GetProcedureDetailsByVisit(Me.txtPatientIds.Value, dateFrom, dateTo, Me.hdnDoCode.Value, IIf(rmbShowType.Items(0).Selected, "V", "R"), IIf(rmbType.Items(0).Selected, "OP", "IP"))
            End If


            If visitDt.Rows.Count > 0 Then
                detailsGrid.Visible = True
                detailsGrid.DataSource = visitDt
                detailsGrid.DataBind()

                RunScript("SetDatatableForRepeater();")
                ' Rows whose eighth cell reads "Visited" get a not-allowed cursor. Other rows keep
                ' their btnSelect button only when the grid came from the outpatient list path.
                For i = 0 To detailsGrid.Rows.Count - 1
                    If detailsGrid.Rows(i).Cells(7).Text = "Visited" Then
                        detailsGrid.Rows(i).Style.Add("cursor", "not-allowed")
                    Else

                        If Not (isAllProc) Then

                            detailsGrid.Rows(i).FindControl("btnSelect").Visible = False
                        End If

                    End If
                Next

            Else
                ' Empty result: warns, resets the table sections, unbinds the grid and re-runs the
                ' client table setup so the old rows disappear.
                RunScript("ShowError('Warning','No data available.');$('#rmbType').trigger('change');")
                Me.txtPatientIds.Focus()
                SetPager()
                detailsGrid.DataSource = Nothing
                detailsGrid.DataBind()
                RunScript("SetDatatableForRepeater();")
                Return False
            End If
            Return True
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Warning','Failed to load patient visits');")
            Return False
        End Try
    End Function

    Protected Sub btGoto_Click(sender As Object, e As EventArgs) Handles btGoto.Click
        Dim selected As Integer = 0
        Dim i As Integer = 0
        Dim doctorName As String
        Dim doctorcode As String
        Dim visitno As String

        ' The loop exits after its first pass. It always uses the first grid row, and selected is
        ' 1 whenever the grid has any rows.
        For i = 0 To detailsGrid.Rows.Count - 1
            visitno = CType(detailsGrid.Rows(i).FindControl("hdn_visit"), Label).Text
            doctorcode = CType(detailsGrid.Rows(i).FindControl("lbl_docode"), Label).Text
            doctorName = detailsGrid.Rows(i).Cells(3).Text
            selected = selected + 1
            ' Each value is JavaScript-string-encoded so quotes or backslashes cannot break the
            ' single-quoted arguments of gotoemrpage.
            RunScript("gotoemrpage('" + System.Web.HttpUtility.JavaScriptStringEncode(visitno) + "','" + System.Web.HttpUtility.JavaScriptStringEncode(doctorName) + "','" + System.Web.HttpUtility.JavaScriptStringEncode(doctorcode) + "');")
            Exit For
        Next
        If selected = 0 Then
            RunScript("ShowError('Warning','No visit is selected.');$('#rmbType').trigger('change');")
        End If


    End Sub
    ''' <summary>
    ''' Runs once per created row, the header included, while detailsGrid binds.
    ''' </summary>
    Protected Sub detailsGrid_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles detailsGrid.RowDataBound
        If detailsGrid.Rows.Count > 0 Then
            detailsGrid.HeaderRow.TableSection = TableRowSection.TableHeader

        End If
        ' Column toggles apply only to rows with more than 8 cells. Column 1 shows only for
        ' rmbType "I". The first show type hides column 7, and the other hides column 9. A hidden
        ' cell's Text is still readable server-side, as BindGridview does with cell 7.
        If e.Row.Cells.Count > 8 Then
            If Me.rmbType.Text = "I" Then
                e.Row.Cells(1).Visible = True

            Else
                e.Row.Cells(1).Visible = False

            End If
            If rmbShowType.Items(0).Selected Then
                e.Row.Cells(7).Visible = False

            Else
                e.Row.Cells(9).Visible = False

            End If
        End If

        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Data rows only: the doctor cell gets a "Dr." prefix with no space, so "ABC" becomes
            ' "Dr.ABC".
            e.Row.Cells(3).Text = "Dr." + e.Row.Cells(3).Text
        End If

    End Sub

    Protected Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ClearData()
    End Sub

    ''' <summary>
    ''' Resets the page to its initial search state, re-enabling btSave and emptying the grid.
    ''' </summary>
    Sub ClearData()
        btSave.Enabled = True
        txtPatientIds.Value = ""

        txtPatientIds.Focus()
        txtDoctor.Value = ""
        hdnDoCode.Value = ""
        divLbl_PatientName.InnerText = ""
        divLbl_GenderAge.InnerText = ""
        divLbl_AdmitDate.InnerText = ""
        hdnPatientNo.Value = ""
        detailsGrid.DataSource = Nothing
        detailsGrid.DataBind()
        ' Restores the default radio choices, outpatient and "V", so the next query follows the
        ' outpatient-list path.
        rmbType.SelectedValue = "O"
        rmbShowType.SelectedValue = "V"
        RunScript("SetDatatableForRepeater();")
    End Sub
    ''' <summary>
    ''' Set table's thead and tfoot tag
    ''' </summary>
    '''
    Private Sub SetPager()
        Try
            ' Marks the header and top pager rows as thead and the bottom pager as tfoot. Each row
            ' is touched only if it exists, and any exception is logged and swallowed.
            detailsGrid.UseAccessibleHeader = True
            If (Not IsNothing(detailsGrid.HeaderRow)) Then
                detailsGrid.HeaderRow.TableSection = TableRowSection.TableHeader
            End If
            If (Not IsNothing(detailsGrid.TopPagerRow)) Then
                detailsGrid.TopPagerRow.TableSection = TableRowSection.TableHeader
            End If
            If (Not IsNothing(detailsGrid.BottomPagerRow)) Then
                detailsGrid.BottomPagerRow.TableSection = TableRowSection.TableFooter
            End If
        Catch ex As Exception
            Dim objgenFun = New GenFunction
            objgenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
