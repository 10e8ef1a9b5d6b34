''' <summary>The rules that the screen rests on, in-process where they live.</summary>
<Collection("App")>
Public Class RuleTests

    Private ReadOnly fixture As AppFixture
    ''' <summary>
    ''' Runs the queries in this process; sharing the "App" collection makes xUnit build the
    ''' fixture, and load its rows, before this class.
    ''' </summary>
    Private ReadOnly insurance As New InsuranceBLL
    Private ReadOnly december1 As New DateTime(2026, 12, 1), december14 As New DateTime(2026, 12, 14)

    Public Sub New(ByVal fixture As AppFixture)
        Me.fixture = fixture
    End Sub

    ''' <summary>
    ''' Values come back in the table's row order, so every array assertion also checks the order.
    ''' </summary>
    Private Shared Function Column(ByVal table As DataTable, ByVal name As String) As String()
        Return table.Rows.Cast(Of DataRow)().Select(Function(row) row(name).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub PatientNumberConvert()
        Dim patients As New PatientBLL
        ' Trimming comes first, then padding: " 1234 " becomes "1234", which is all digits, so it
        ' is padded to ten characters.
        Assert.Equal("0000001234", patients.PatientNumberConvert(" 1234 "))
        ' A letter stops the padding, so only upper-casing applies.
        Assert.Equal("IP12A", patients.PatientNumberConvert("ip12a"))
    End Sub

    <Fact>
    Public Sub ConvertToDate()
        Dim general As New GenFunction
        Dim result As DateTime
        Assert.True(general.ConvertToDate("05/12/2026", result, "dd/MM/yyyy"))
        Assert.Equal(New DateTime(2026, 12, 5), result)
        Assert.False(general.ConvertToDate("true", result, "dd/MM/yyyy"))
        ' TryParseExact rejects a day that its month does not have, and the next line shows any
        ' other layout is rejected too.
        Assert.False(general.ConvertToDate("31/02/2026", result, "dd/MM/yyyy"))
        Assert.False(general.ConvertToDate("2026-12-05", result, "dd/MM/yyyy"))
    End Sub

    <Fact>
    Public Sub RangeIncludesBothEndDays()
        ' A range whose ends fall on the same day still returns that day's visit, because both
        ' ends are compared as days.
        Assert.Equal({"OP100"}, Column(insurance.GetProcedureDetailsByVisit("0000001234", december1, december1, "", "V", "OP"), "Vsc_slno"))
        ' OP102, timed 10:30, is kept because date() drops the time before BETWEEN compares.
        Assert.Equal({"OP102"}, Column(insurance.GetProcedureDetailsByVisit("0000001234", december14, december14, "", "V", "OP"), "Vsc_slno"))
        ' D01 leaves out OP101, which belongs to D02.
        Assert.Equal({"OP100", "OP102"}, Column(insurance.GetOutPatientList("D01", december1, december14, "0000001234", "", "", "", ""), "Vsc_slno"))
    End Sub

    <Fact>
    Public Sub AllDoctorsOrOne()
        ' "All" becomes an empty code, and the query's @DoctorCode = '' test then drops the doctor
        ' filter.
        Assert.Equal({"OP100", "OP101", "OP102"}, Column(insurance.GetOutPatientList("All", december1, december14, "0000001234", "", "", "", ""), "Vsc_slno"))
        Assert.Equal({"OP101"}, Column(insurance.GetProcedureDetailsByVisit("0000001234", december1, december14, "D02", "V", "OP"), "Vsc_slno"))
    End Sub

    <Fact>
    Public Sub VisitsOrRequestsByType()
        Dim visits = insurance.GetProcedureDetailsByVisit("0000001234", december1, december14, "", "V", "OP")
        ' ROW_NUMBER counts the rows ordered by date and then visit number, giving 1, 2 and 3.
        Assert.Equal({"1", "2", "3"}, Column(visits, "Slno"))
        Assert.Equal({"Visited", "Waiting", "Waiting"}, Column(visits, "Status"))
        ' strftime writes the day as dd/MM/yyyy, so OP102's time of day is gone.
        Assert.Equal({"14/12/2026"}, Column(visits, "Vsd_date").Skip(2).ToArray())
        Dim requests = insurance.GetProcedureDetailsByVisit("0000001234", december1, december14, "", "R", "IP")
        Assert.Equal({"IP200"}, Column(requests, "Vsc_slno"))
        Assert.Equal({"Approved"}, Column(requests, "Status"))
        ' DataColumnCollection.Contains ignores case, so this also shows there is no "Slno"
        ' column.
        Assert.False(insurance.GetOutPatientList("All", december1, december14, "0000001234", "", "", "", "").Columns.Contains("slno"))
    End Sub

    <Fact>
    Public Sub ErrorLogLine()
        Dim general As New GenFunction
        general.AddToLogFile("Method : BindGridview , Exception: boom", New InvalidOperationException("boom"), "", "")
        ' The last matching line is taken, since other tests may have written lines to the same
        ' log first.
        Dim line = File.ReadAllLines(Path.Combine(fixture.DataDirectory, "ErrorLog.txt")).Last(Function(l) l.Contains("Method : BindGridview"))
        Assert.StartsWith(DateTime.Now.ToString("dd/MM/yyyy"), line)
        ' ex.ToString() begins with the exception's type and message, which the line must hold.
        Assert.Contains("System.InvalidOperationException: boom", line)
    End Sub

End Class
