Namespace Cylaza.Sysatro.CAS.SqlDataLayer

    Public Class PatientDAL

        ''' <summary>
        ''' Gives an empty table when no stored PT_NO equals the text exactly, so callers pass the
        ''' padded, upper-case form that PatientBLL.PatientNumberConvert writes.
        ''' </summary>
        Public Function GetPatientById(ByVal patientNo As String) As DataTable
            Return GetDataTable("SELECT PT_NO, PTC_PTNAME, GENDER, PTN_YEARAGE, PTN_MONTHAGE, PTN_DAYAGE, PTC_MOBILE FROM Patient WHERE PT_NO = @PatientNo",
                                New Dictionary(Of String, Object) From {{"@PatientNo", patientNo}})
        End Function

    End Class

End Namespace
