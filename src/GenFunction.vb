Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web

''' <summary>
''' The hospital system's shared page helpers, with the members that the nursing-station pages call.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Registers a script through the ScriptManager, so that it runs after a full and after an
    ''' async postback: at the end of the form when startup is True, at its start otherwise.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal startup As Boolean)
        If startup Then
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        Else
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), script, script, True)
        End If
    End Sub

    ''' <summary>Appends the message and the exception to the day's log file in the LogFolder setting.</summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal formName As String, ByVal userName As String)
        Dim folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("LogFolder"))
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "Log" & DateTime.Now.ToString("yyyyMMdd") & ".txt"),
                           DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & formName & " " & userName & Environment.NewLine &
                           ex.ToString() & Environment.NewLine)
    End Sub

    Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The sex code as a word; a code other than M or F is given back as it is.</summary>
    Public Function GetGender(ByVal value As Object) As String
        Dim code As String = Convert.ToString(value).Trim()
        Select Case code.ToUpperInvariant()
            Case "M"
                Return "Male"
            Case "F"
                Return "Female"
            Case Else
                Return code
        End Select
    End Function

    ''' <summary>Parses text in the given format; False, and value left at its default, when it does not fit.</summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

End Class
