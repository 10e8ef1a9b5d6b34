Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Out-patient business rules. The procedure request screen creates it and calls none of its
    ''' members.
    ''' </summary>
    Public Class OutPatientBLL
    End Class

End Namespace
