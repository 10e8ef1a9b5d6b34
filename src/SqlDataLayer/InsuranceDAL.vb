Namespace Cylaza.Sysatro.CAS.SqlDataLayer

    Public Class InsuranceDAL

        ' The grid's columns of a visit, with its doctor and the insurance that covers it.
        Private Const VisitColumns As String = "v.VSC_SLNO AS Vsc_slno, strftime('%d/%m/%Y', v.VSD_DATE) AS Vsd_date, d.DOC_NAME AS Doc_name, i.TPA_NAME AS TPA_name, i.INC_DESC AS Inc_desc, i.POC_NAME AS poc_name, v.INC_SLNO AS INC_SLNO, v.DO_CODE AS DO_CODE"
        Private Const VisitTables As String = " FROM Visit v JOIN Doctor d ON d.DO_CODE = v.DO_CODE LEFT JOIN Insurance i ON i.INC_SLNO = v.INC_SLNO"
        ' The patient's visits of one type and doctor (all doctors for an empty code).
        Private Const VisitFilter As String = " WHERE v.PT_NO = @PatientNo AND v.VISIT_TYPE = @VisitType AND (@DoctorCode = '' OR v.DO_CODE = @DoctorCode)"

        ''' <summary>The patient's OP visits in the range, of one doctor or of all for an empty code.</summary>
        Public Function GetOutPatientList(ByVal doctorCode As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal patientNo As String) As DataTable
            Return GetDataTable("SELECT " & VisitColumns & ", v.STATUS AS Status, v.PT_NO AS pt_no" & VisitTables & VisitFilter &
                                " AND date(v.VSD_DATE) BETWEEN date(@FromDate) AND date(@ToDate) ORDER BY v.VSD_DATE, v.VSC_SLNO",
                                VisitParameters(patientNo, fromDate, toDate, doctorCode, "OP"))
        End Function

        ''' <summary>The patient's visits of the type ("OP" or "IP") whose day lies in the range.</summary>
        Public Function GetVisits(ByVal patientNo As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal doctorCode As String, ByVal visitType As String) As DataTable
            Return GetDataTable("SELECT ROW_NUMBER() OVER (ORDER BY v.VSD_DATE, v.VSC_SLNO) AS Slno, " & VisitColumns & ", v.STATUS AS Status" & VisitTables & VisitFilter &
                                " AND date(v.VSD_DATE) BETWEEN date(@FromDate) AND date(@ToDate) ORDER BY Slno",
                                VisitParameters(patientNo, fromDate, toDate, doctorCode, visitType))
        End Function

        ''' <summary>The procedure requests made in the range on the patient's visits of the type.</summary>
        Public Function GetProcedureRequests(ByVal patientNo As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal doctorCode As String, ByVal visitType As String) As DataTable
            Return GetDataTable("SELECT ROW_NUMBER() OVER (ORDER BY r.PRQ_DATE, r.PRQ_SLNO) AS Slno, " & VisitColumns & ", r.STATUS AS Status" & VisitTables &
                                " JOIN ProcedureRequest r ON r.VSC_SLNO = v.VSC_SLNO" & VisitFilter &
                                " AND date(r.PRQ_DATE) BETWEEN date(@FromDate) AND date(@ToDate) ORDER BY Slno",
                                VisitParameters(patientNo, fromDate, toDate, doctorCode, visitType))
        End Function

        ''' <summary>The doctors whose name holds the text, for the Doctor box's suggestions.</summary>
        Public Function GetDoctorsByName(ByVal name As String) As DataTable
            Return GetDataTable("SELECT DO_CODE, DOC_NAME FROM Doctor WHERE DOC_NAME LIKE '%' || @Name || '%' ORDER BY DOC_NAME",
                                New Dictionary(Of String, Object) From {{"@Name", name}})
        End Function

        Private Function VisitParameters(ByVal patientNo As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal doctorCode As String, ByVal visitType As String) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {{"@PatientNo", patientNo}, {"@FromDate", fromDate}, {"@ToDate", toDate}, {"@DoctorCode", doctorCode}, {"@VisitType", visitType}}
        End Function

    End Class

End Namespace
