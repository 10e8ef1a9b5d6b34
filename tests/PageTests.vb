''' <summary>One test for each thing the screen does, through the real page on the real host.</summary>
<Collection("App")>
Public Class PageTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a PageClient with an empty
    ''' cookie jar and signs in again.
    ''' </summary>
    Private ReadOnly client As PageClient

    Public Sub New(ByVal fixture As AppFixture)
        client = New PageClient(fixture)
    End Sub

    ''' <summary>Lists the patient's rows for the December range with the changes given.</summary>
    Private Function List(ParamArray changes() As String) As String
        ' Open follows the redirect through Login.aspx and back, signing in and filling Html,
        ' which Click needs in order to gather the form's fields.
        client.Open()
        ' Pairs in changes override these, because Click applies all pairs in order.
        Return client.Click("btSave", {"txtPatientIds", "1234", "hidSelectedDate", "01/12/2026", "hidSelectedToDate", "14/12/2026"}.Concat(changes).ToArray())
    End Function

    <Fact>
    Public Sub OpenScreen()
        ' follow:=False keeps the redirect itself, so its status and Location are checked before
        ' signing in. ReturnUrl is the URL-encoded raw URL that CheckSession builds.
        Using anonymous = client.Send("/Insurance/Ins_AddProcRequest.aspx", follow:=False)
            Assert.Equal(HttpStatusCode.Found, anonymous.StatusCode)
            Assert.Equal("/Login.aspx?ReturnUrl=%2fInsurance%2fIns_AddProcRequest.aspx", anonymous.Headers("Location"))
        End Using
        client.Open()
        Assert.Equal("Visited Date", client.Text("divDateIds"))
        Assert.Contains("DatePicker();", client.Html)
        Assert.Contains("<title>Add Procedure Request</title>", client.Html)
    End Sub

    <Fact>
    Public Sub FindPatient()
        client.Open()
        ' The leading space tests trimming, and the box comes back holding the ten-digit form.
        client.Click("btnSearch", "txtPatientIds", " 1234")
        Assert.Equal("ASHA MENON", client.Text("divLbl_PatientName"))
        ' Age 2 years, 0 months, 5 days shows as 2Y 5D, because the zero part is dropped.
        Assert.Equal("F/2Y 5D", client.Text("divLbl_GenderAge"))
        ' divLbl_AdmitDate shows the patient's mobile number.
        Assert.Equal("9847012345", client.Text("divLbl_AdmitDate"))
        Assert.Equal("0000001234", client.Fields()("txtPatientIds"))
        ' The next patient on the same page: no mobile, and zero age parts left out.
        client.Click("btnSearch", "txtPatientIds", "5678")
        Assert.Equal("M/40Y 3M", client.Text("divLbl_GenderAge"))
        Assert.Equal("", client.Text("divLbl_AdmitDate"))
        Assert.Contains("ShowError('Warning','Patient not found')", client.Click("btnSearch", "txtPatientIds", "9999"))
        Assert.Contains("ShowError('Warning','Please enter patient ID')", client.Click("btnSearch", "txtPatientIds", ""))
    End Sub

    <Fact>
    Public Sub ListVisitsAndRequests()
        List()
        ' OP099 falls a day before the range and IP200 is of the other type, so three OP rows
        ' remain, in date order.
        Assert.Equal({"OP100", "OP101", "OP102"}, client.Visits())
        Assert.DoesNotContain(">IP #<", client.Html)
        Assert.Contains("SetDatatableForRepeater();", client.Html)
        List("rmbType", "I")
        Assert.Equal({"IP200"}, client.Visits())
        Assert.Contains(">IP #<", client.Html)
        ' Requests are filtered by their own day: OP100's request lies after the range, so only
        ' OP101's request is listed.
        List("rmbShowType", "R")
        Assert.Equal({"OP101"}, client.Visits())
        Assert.Contains(">Requested<", client.Html)
        List("rmbShowType", "R", "rmbType", "I")
        Assert.Equal({"IP200"}, client.Visits())
        ' The doctor filter takes its code from hdnDoCode; D02 leaves only OP101.
        List("hdnDoCode", "D02")
        Assert.Equal({"OP101"}, client.Visits())
        ' "true" is the hidden date field's starting value, and ConvertToDate rejects it.
        Assert.Contains("ShowError('Warning','Invalid from date')", List("hidSelectedDate", "true"))
        Assert.Contains("ShowError('Warning','No data available.')", List("hidSelectedDate", "01/01/2025", "hidSelectedToDate", "31/01/2025"))
        Assert.Empty(client.Visits())
    End Sub

    <Fact>
    Public Sub DoctorSuggestions()
        ' SQLite's LIKE ignores case for ASCII letters, so "sus" finds SUSAN GEORGE.
        Dim suggestions As String = New StreamReader(client.Send("/Insurance/DoctorSearch.ashx?term=sus").GetResponseStream()).ReadToEnd()
        Assert.Equal("[{""label"":""SUSAN GEORGE"",""value"":""SUSAN GEORGE"",""code"":""D02""}]", suggestions)
    End Sub

    <Fact>
    Public Sub GoToFirstListedVisit()
        List()
        ' Goto takes the first listed row, OP100, and passes its doctor's name with a "Dr."
        ' prefix, plus the doctor's code.
        Assert.Contains("gotoemrpage('OP100','Dr.JOHN MATHEW','D01');", client.Click("btGoto"))
        client.Open()
        ' A freshly opened page lists no rows, so there is no visit to go to.
        Assert.Contains("ShowError('Warning','No visit is selected.')", client.Click("btGoto"))
    End Sub

    <Fact>
    Public Sub ClearResetsTheScreen()
        List("rmbType", "I", "rmbShowType", "R", "txtDoctor", "SUSAN GEORGE", "hdnDoCode", "D02")
        client.Click("btnClear")
        Assert.Empty(client.Visits())
        Assert.Equal("", client.Text("divLbl_PatientName"))
        Dim fields = client.Fields()
        ' Clear empties the patient and both doctor fields and sets the radios back to O and V.
        Assert.Equal({"", "", "", "O", "V"}, {fields("txtPatientIds"), fields("txtDoctor"), fields("hdnDoCode"), fields("rmbType"), fields("rmbShowType")})
    End Sub

End Class
