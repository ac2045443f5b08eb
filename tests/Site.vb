Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql
Imports Xunit

' The tests share one database and one site, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A browser's view of the site that the start script serves, and the database behind it.
''' </summary>
Public Class Site

    Public Const PageUrl As String = "/MRD/MRD_EmrRequestApproval.aspx"
    Private ReadOnly _client As HttpClient
    Public Html As String

    Public Sub New()
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
            .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080"))}
    End Sub

    Public Shared ReadOnly Property RepoRoot As String
        Get
            Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strDir, "start"))
                strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Return strDir
        End Get
    End Property

    Public Shared Sub ResetDatabase()
        Execute(File.ReadAllText(Path.Combine(RepoRoot, "src", "schema.sql")))
    End Sub

    Public Shared Sub Execute(ByVal sql As String)
        Scalar(sql)
    End Sub

    Public Shared Function Scalar(ByVal sql As String) As String
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return Convert.ToString(New NpgsqlCommand(sql, con).ExecuteScalar())
        End Using
    End Function

    ''' <summary>Opens the address, follows redirects, keeps the page and returns where it ended.</summary>
    Public Function Open(ByVal url As String, Optional ByVal form As Dictionary(Of String, String) = Nothing) As String
        Dim response As HttpResponseMessage
        If form Is Nothing Then
            response = _client.GetAsync(url).Result
        Else
            response = _client.PostAsync(url, New FormUrlEncodedContent(form)).Result
        End If
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Html = response.Content.ReadAsStringAsync().Result
        Return response.RequestMessage.RequestUri.AbsolutePath
    End Function

    Public Sub SignIn(ByVal userCode As String, ByVal hoCode As String)
        Assert.Equal(PageUrl, Open("/Login.aspx", New Dictionary(Of String, String) From {{"UserCode", userCode}, {"HoCode", hoCode}}))
    End Sub

    ''' <summary>
    ''' Posts the form as a browser would after the changes given: hidden and text fields, the
    ''' checked radio and tick boxes, and the control that raised the postback.
    ''' </summary>
    Public Sub PostBack(ByVal target As String, ByVal changes As Dictionary(Of String, String))
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim strName As String = Attribute(m.Value, "name")
            Dim strType As String = Attribute(m.Value, "type")
            If (strType = "hidden" OrElse strType = "text") OrElse m.Value.Contains("checked=""checked""") Then
                form(strName) = If(Attribute(m.Value, "value"), "on")
            End If
        Next
        For Each kv In changes
            form(kv.Key) = kv.Value
        Next
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = ""
        Assert.Equal(PageUrl, Open(PageUrl, form))
    End Sub

    Public Sub Show(ByVal fromDate As Date, ByVal toDate As Date, ByVal opt As String)
        PostBack("btnShow", New Dictionary(Of String, String) From {{"txtReqFrom", fromDate.ToString("dd/MM/yyyy")}, {"txtReqTo", toDate.ToString("dd/MM/yyyy")}, {"optop", opt}})
    End Sub

    ''' <summary>Ticks the rows of the shown list whose requests are given, and presses btnSave1.</summary>
    Public Sub Save(ByVal repeater As String, ParamArray ernSlnos As String())
        Dim changes As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "name=""(" & repeater & "\$ctl\d+\$)hdnernslno""[^>]*value=""(\d+)""")
            If ernSlnos.Contains(m.Groups(2).Value) Then changes(m.Groups(1).Value & "ChkMark") = "on"
        Next
        Assert.Equal(ernSlnos.Length, changes.Count)
        PostBack("btnSave1", changes)
    End Sub

    ''' <summary>The requests listed by the repeater, in their order.</summary>
    Public Function Rows(ByVal repeater As String) As String
        Return String.Join(",", Regex.Matches(Html, "name=""" & repeater & "\$ctl\d+\$hdnernslno""[^>]*value=""(\d+)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
    End Function

    ''' <summary>The messages that the page's registered scripts show.</summary>
    Public Function Messages() As String
        Return String.Join(" | ", Regex.Matches(Html, "ShowError\('[^']*','[^']*'\)|ShowSuccess\(\);").Cast(Of Match).Select(Function(m) m.Value))
    End Function

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

End Class
