Imports System.Diagnostics
Imports System.IO
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql
Imports Xunit

' The tests share one database and one site, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The database the site reads, reset by each test, and one browser session of the site.</summary>
Public Class Site

    Public Const PageUrl As String = "http://127.0.0.1:8080/navigation/hosts.aspx"

    Private ReadOnly _client As HttpClient = New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})

    ''' <summary>Empties the tables and restores the default settings, then applies the given ones.</summary>
    Public Shared Sub Reset(ParamArray settings() As String)
        Dim schema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "hosts.sql")
        Execute("DROP TABLE IF EXISTS ""Hosts"", ""HostsTemporaryFolder"", ""FeatureAccess"", ""Settings"";" & File.ReadAllText(schema))
        For i As Integer = 0 To settings.Length - 1 Step 2
            Setting(settings(i), settings(i + 1))
        Next
    End Sub

    Public Shared Sub Setting(name As String, value As String)
        Execute("UPDATE ""Settings"" SET ""Value"" = @value WHERE ""Name"" = @name", name, value)
    End Sub

    Public Shared Function Execute(sql As String, Optional name As String = "", Optional value As String = "") As Object
        Using connection As New NpgsqlConnection(Configuration.ConfigurationManager.ConnectionStrings("HostsDatabase").ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                command.Parameters.AddWithValue("name", name)
                command.Parameters.AddWithValue("value", value)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Adds a host or folder and returns its HostID.</summary>
    Public Shared Function Add(parent As Integer, title As String, folder As Boolean, Optional hostName As String = "", Optional siteID As Integer = 0,
                               Optional propagate As Boolean = False, Optional expanded As Boolean = False, Optional table As String = "Hosts") As Integer
        Return CInt(Execute("INSERT INTO """ & table & """ (""ParentHostID"", ""Title"", ""Folder"", ""HostName"", ""SiteID"", ""PropagatePermissions"", ""Expanded"")" &
            " VALUES (" & parent & ", @name, " & folder & ", @value, " & siteID & ", " & propagate & ", " & expanded & ") RETURNING ""HostID""", title, hostName))
    End Function

    Public Shared Sub Grant(feature As String)
        Execute("INSERT INTO ""FeatureAccess"" (""FeatureName"", ""UserID"", ""Allowed"") VALUES (@name, '1', true)", feature)
    End Sub

    Public Function [Get](Optional query As String = "") As String
        Return Send(_client.GetAsync(PageUrl & query).Result)
    End Function

    ''' <summary>Posts the page back with its hidden fields and the given ones.</summary>
    Public Function PostBack(page As String, ParamArray fields() As String) As String
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""")
            form(m.Groups(1).Value) = Net.WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return Send(_client.PostAsync(PageUrl, New FormUrlEncodedContent(form)).Result)
    End Function

    Public Property Status As Net.HttpStatusCode

    Private Function Send(response As HttpResponseMessage) As String
        Status = response.StatusCode
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>The tree's markup, read as XML.</summary>
    Public Shared Function Tree(page As String) As XElement
        Return XElement.Parse(Regex.Match(page, "<div id=""RadTreeView1"".*?</div>", RegexOptions.Singleline).Value)
    End Function

    ''' <summary>The tree's node of that value, or Nothing.</summary>
    Public Shared Function Node(page As String, value As Integer) As XElement
        Return Tree(page).Descendants("li").FirstOrDefault(Function(li) li.@<data-value> = value.ToString())
    End Function

    ''' <summary>The value of the node's parent node, "" at the top level.</summary>
    Public Shared Function Parent(page As String, value As Integer) As String
        Dim li As XElement = Node(page, value).Ancestors("li").FirstOrDefault()
        Return If(li Is Nothing, "", li.@<data-value>)
    End Function

    ''' <summary>The values of all nodes, in document order.</summary>
    Public Shared Function Values(page As String) As String()
        Return Tree(page).Descendants("li").Select(Function(li) li.@<data-value>).ToArray()
    End Function

    ''' <summary>Whether node takes the script text as JavaScript.</summary>
    Public Shared Function Parses(script As String) As Boolean
        Dim file As String = Path.GetTempFileName() & ".js"
        IO.File.WriteAllText(file, script)
        Using node As Process = Process.Start(New ProcessStartInfo("node", "--check " & file) With {.UseShellExecute = False})
            node.WaitForExit()
            Return node.ExitCode = 0
        End Using
    End Function

    ''' <summary>The values of the selected nodes.</summary>
    Public Shared Function Selected(page As String) As String
        Return String.Join(",", Tree(page).Descendants("li").Where(Function(li) li.@class.Contains("rtSelected")).Select(Function(li) li.@<data-value>))
    End Function

End Class
