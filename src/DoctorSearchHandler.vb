''' <summary>
''' The Doctor box's suggestions: the doctors whose name holds the typed text (the "term" that
''' jQuery UI autocomplete sends), as JSON, each name with its doctor code.
''' </summary>
Public Class DoctorSearchHandler
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim doctors As DataTable = New InsuranceDAL().GetDoctorsByName(context.Request.QueryString("term"))
        Dim suggestions = doctors.Rows.Cast(Of DataRow)().Select(Function(row) New With {.label = row("DOC_NAME"), .value = row("DOC_NAME"), .code = row("DO_CODE")}).ToArray()
        context.Response.ContentType = "application/json"
        context.Response.Write(New System.Web.Script.Serialization.JavaScriptSerializer().Serialize(suggestions))
    End Sub

End Class
