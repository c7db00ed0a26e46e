Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The general helpers of the pages: the sign-in check, dates and the error log.
    ''' </summary>
    Public Class GenFunction

        Private Shared ReadOnly LogLock As New Object

        ''' <summary>
        ''' Sends a request that has no signed-in user (Session("UserCode")) to the sign-in page
        ''' (appSettings LoginUrl), which brings the user back to this address.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(CStr(context.Session("UserCode"))) Then
                context.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl") & "?ReturnUrl=" &
                                          HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>Reads Text as a date in exactly the given format.</summary>
        Public Function ConvertToDate(ByVal Text As String, ByRef Result As Date, ByVal Format As String) As Boolean
            Return Date.TryParseExact(Text, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, Result)
        End Function

        Public Function GetDateString(ByVal Value As Object, ByVal Format As String) As String
            Return CDate(Value).ToString(Format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Appends the time, the message and the exception to the log file (appSettings LogFile,
        ''' environment variables expanded). The pages pass empty strings for the last two.
        ''' </summary>
        Public Sub AddToLogFile(ByVal Message As String, ByVal Ex As Exception, ByVal LogName As String, ByVal Details As String)
            Dim path As String = Environment.ExpandEnvironmentVariables(ConfigurationManager.AppSettings("LogFile"))
            SyncLock LogLock
                File.AppendAllText(path, Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " &
                                   Message & Environment.NewLine & Ex.ToString() & Environment.NewLine)
            End SyncLock
        End Sub

    End Class

End Namespace
