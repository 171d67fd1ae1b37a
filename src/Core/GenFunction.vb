Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Helpers shared by the screens: session check, client script, error log and dates.
    ''' </summary>
    Public Class GenFunction

#Region " Session"
        ''' <summary>
        ''' Sends a visitor with no signed-in user to the sign-in page (appSettings LoginUrl), with
        ''' the page's own URL to come back to. The response is not ended: under Mono ending it
        ''' inside the page's Try would log the ThreadAbortException as a failure.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If IsNothing(context.Session("UserCode")) OrElse context.Session("UserCode").ToString().Trim().Length = 0 Then
                context.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), False)
            End If
        End Sub
#End Region

#Region " Client Script"
        ''' <summary>
        ''' Registers the script to run after full and partial postbacks. When onReady is True it
        ''' runs once the document is ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal onReady As Boolean)
            If onReady Then
                script = "$(function () { " & script & " });"
            End If
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString("N"), script, True)
        End Sub
#End Region

#Region " Error Log"
        ''' <summary>
        ''' Appends one entry to App_Data/ErrorLog.txt.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal text1 As String, ByVal text2 As String)
            Dim entry As New System.Text.StringBuilder()
            entry.AppendLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message)
            If Not IsNothing(ex) Then
                entry.AppendLine(ex.GetType().FullName & ": " & ex.Message)
                entry.AppendLine(ex.StackTrace)
            End If
            If Not String.IsNullOrEmpty(text1) Then entry.AppendLine(text1)
            If Not String.IsNullOrEmpty(text2) Then entry.AppendLine(text2)
            File.AppendAllText(Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "ErrorLog.txt"), entry.ToString())
        End Sub
#End Region

#Region " Dates"
        ''' <summary>
        ''' Parses the trimmed text exactly in the format. On failure returns False and leaves the
        ''' value as it was.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As DateTime, ByVal format As String) As Boolean
            Dim parsed As DateTime
            If DateTime.TryParseExact(text.Trim(), format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                value = parsed
                Return True
            End If
            Return False
        End Function

        Public Function GetDateString(ByVal value As DateTime, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function
#End Region

    End Class
End Namespace
