Namespace Cylaza.Sysatro.CAS.Domain

    Public Class PatientBLL

        ''' <summary>
        ''' Writes a typed patient ID the way the stored IDs are written: trimmed, upper-case, and a
        ''' purely numeric ID left-padded with zeros to 10 characters.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal patientNo As String) As String
            Dim converted As String = patientNo.Trim().ToUpperInvariant()
            If converted <> "" AndAlso converted.All(AddressOf Char.IsDigit) Then
                converted = converted.PadLeft(10, "0"c)
            End If
            Return converted
        End Function

        ''' <summary>
        ''' The patient's row: PT_NO, PTC_PTNAME, GENDER, PTN_YEARAGE, PTN_MONTHAGE, PTN_DAYAGE and
        ''' PTC_MOBILE. The further arguments are taken for the callers' sake and not used here.
        ''' </summary>
        Public Function GetPatientById(ByVal patientNo As String, ByVal ipNo As String, ByVal visitNo As String, ByVal userName As String, ByVal branchCode As String) As DataTable
            Return New PatientDAL().GetPatientById(patientNo)
        End Function

    End Class

End Namespace
