''' <summary>
''' General functions shared by the screens: date parsing, the error log and the session guard.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Parses text in exactly the given format. Anything else, such as the hidden date fields'
    ''' starting value "true", gives False.
    ''' </summary>
    Public Function ConvertToDate(ByVal text As String, ByRef result As DateTime, ByVal format As String) As Boolean
        Return DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
    End Function

    ''' <summary>
    ''' Appends a dated line with the message and the exception to ErrorLog.txt in the data
    ''' directory (App_Data).
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userName As String, ByVal pageName As String)
        Dim logFile As String = Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "ErrorLog.txt")
        File.AppendAllText(logFile, DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & message & " " & ex.ToString() & Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Sends a request whose session holds no signed-in user to the sign-in page, which returns
    ''' to this page afterwards.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session(SignedInUserKey) Is Nothing Then
            context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
        End If
    End Sub

    ''' <summary>The session key under which sign-in keeps the user.</summary>
    Public Const SignedInUserKey As String = "UserId"

End Class
