Imports System.IO
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web
Imports Npgsql

''' <summary>
''' Uses the started site as a browser does: keeps the session cookie, and posts the form's own
''' fields (__VIEWSTATE, __EVENTVALIDATION and the inputs as rendered) with an __EVENTTARGET.
''' </summary>
Public Class FormClient
    Public Shared ReadOnly Site As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("SITE_PORT"), "8090")
    Public Shared ReadOnly SourceFolder As String = FindSourceFolder()

    ''' <summary>
    ''' The cookie container carries the session cookie from request to request. This is why a
    ''' SignIn followed by Open and Post runs under one signed-in user.
    ''' </summary>
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})
    ''' <summary>
    ''' Post sends back to the page that Open last loaded, so Open must come first.
    ''' </summary>
    Private _url As String
    Public Property Html As String
    ''' <summary>
    ''' Rebuilt by every Read: the name and value pairs that a browser would submit from the latest
    ''' page.
    ''' </summary>
    Public Property Fields As Dictionary(Of String, String)

    Public Function Open(ByVal url As String) As FormClient
        _url = Site & url
        Read(_client.GetAsync(_url).Result)
        Return Me
    End Function

    Public Sub SignIn(ByVal userCode As String)
        ' Only the status is checked. The handler follows the redirect to ReturnUrl, so this
        ' request ends on the form page.
        _client.GetAsync(Site & "/SignIn.ashx?UserCode=" & userCode & "&ReturnUrl=/NS/MedicationErrorForm.aspx").Result.EnsureSuccessStatusCode()
    End Sub

    ''' <summary>Posts the form back as the control target does; changes are set over the rendered fields, Nothing drops one.</summary>
    Public Function Post(ByVal target As String, ParamArray changes() As String) As FormClient
        ' Works on a copy, so Fields changes only when the response is read.
        Dim values As New Dictionary(Of String, String)(Fields)
        values("__EVENTTARGET") = target
        ' Changes come as name and value pairs, and a later pair overrides an earlier one. An odd
        ' count throws on the last name.
        For index As Integer = 0 To changes.Length - 1 Step 2
            If changes(index + 1) Is Nothing Then values.Remove(changes(index)) Else values(changes(index)) = changes(index + 1)
        Next
        Read(_client.PostAsync(_url, New FormUrlEncodedContent(values)).Result)
        Return Me
    End Function

    Public Function GetText(ByVal url As String) As String
        Return _client.GetStringAsync(Site & url).Result
    End Function

    Private Sub Read(ByVal response As HttpResponseMessage)
        response.EnsureSuccessStatusCode()
        Html = response.Content.ReadAsStringAsync().Result
        Fields = New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name As String = Attribute(tag.Value, "name")
            Dim type As String = Attribute(tag.Value, "type")
            ' A checkbox is kept only when its tag contains "checked", and then its value is "on",
            ' as a browser sends it. An input with no value attribute gets "".
            If name IsNot Nothing AndAlso (type = "hidden" OrElse type = "text" OrElse (type = "checkbox" AndAlso tag.Value.Contains("checked"))) Then
                Fields(name) = If(type = "checkbox", "on", If(Attribute(tag.Value, "value"), ""))
            End If
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea name=""(\w+)""[^>]*>([^<]*)</textarea>")
            ' Drops the line break that may follow the opening tag, then decodes the entities.
            Fields(area.Groups(1).Value) = HttpUtility.HtmlDecode(area.Groups(2).Value.TrimStart(ControlChars.Cr, ControlChars.Lf))
        Next
        ' Every selected option is stored under DRPrequirementType, whichever select it belongs
        ' to; with several, the last one wins.
        For Each tag As Match In Regex.Matches(Html, "<option [^>]*selected[^>]*>")
            Fields("DRPrequirementType") = Attribute(tag.Value, "value")
        Next
    End Sub

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        ' Needs whitespace before the name and double quotes, so a search for type matches '
        ' type="text"' but not 'data-type="x"'.
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, HttpUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The rows that a query finds in the site's database.</summary>
    Public Shared Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim config As String = File.ReadAllText(Path.Combine(SourceFolder, "web.config"))
        ' Uses the first connectionString attribute found in web.config.
        Dim command As New NpgsqlCommand(sql, New NpgsqlConnection(Regex.Match(config, "connectionString=""([^""]+)""").Groups(1).Value))
        For index As Integer = 0 To values.Length - 1
            ' Unlike Database, a Nothing value is not replaced by DBNull here.
            command.Parameters.AddWithValue("p" & index, values(index))
        Next
        Dim table As New DataTable
        Using command.Connection
            Call New NpgsqlDataAdapter(command).Fill(table)
        End Using
        Return table
    End Function

    Private Shared Function FindSourceFolder() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up the parent folders from the test output until it finds src/web.config.
        Do Until File.Exists(Path.Combine(folder, "src", "web.config"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(folder, "src")
    End Function
End Class
