Namespace Cylaza.Sysatro.CAS.Domain

    Public Class InsuranceBLL

        Private ReadOnly insuranceDal As New InsuranceDAL

        ''' <summary>
        ''' The patient's OP visits whose day lies in [fromDate, toDate], of the doctor with that
        ''' code, or of all doctors for "All". The further arguments are not used here.
        ''' </summary>
        Public Function GetOutPatientList(ByVal doctorCode As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal patientNo As String, ByVal ipNo As String, ByVal visitNo As String, ByVal userName As String, ByVal branchCode As String) As DataTable
            Return insuranceDal.GetOutPatientList(If(doctorCode = "All", "", doctorCode), fromDate, toDate, patientNo)
        End Function

        ''' <summary>
        ''' "V": the patient's visits of the type ("OP" or "IP") whose day lies in the range. "R":
        ''' the procedure requests made in the range on the patient's visits of that type. An empty
        ''' doctor code means all doctors. Rows carry Slno 1..n.
        ''' </summary>
        Public Function GetProcedureDetailsByVisit(ByVal patientNo As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal doctorCode As String, ByVal showType As String, ByVal visitType As String) As DataTable
            If showType = "R" Then
                Return insuranceDal.GetProcedureRequests(patientNo, fromDate, toDate, doctorCode, visitType)
            End If
            Return insuranceDal.GetVisits(patientNo, fromDate, toDate, doctorCode, visitType)
        End Function

    End Class

End Namespace
