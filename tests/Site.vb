<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The site as start.sh starts it (INDENT_URL, default http://127.0.0.1:8080) and its database.
''' </summary>
Public Module Site
    Public ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("INDENT_URL"), "http://127.0.0.1:8080")
    Public Const ConnectionString As String = "Server=127.0.0.1;Port=3306;Database=indent;User ID=indent;Password=indent"

    Public Function NewClient(Optional ByVal FollowRedirects As Boolean = True) As HttpClient
        Return New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = FollowRedirects}) With {.BaseAddress = New Uri(BaseUrl)}
    End Function

    ''' <summary>Posts the login form and returns the response the browser ends on.</summary>
    Public Async Function PostLogin(ByVal Client As HttpClient, ByVal UserCode As String, ByVal Password As String) As Task(Of HttpResponseMessage)
        Return Await Client.PostAsync("/Login.ashx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", UserCode}, {"Password", Password}}))
    End Function

    ''' <summary>A client whose session is logged in as the user.</summary>
    Public Async Function LoggedIn(ByVal UserCode As String, ByVal Password As String) As Task(Of HttpClient)
        Dim Client = NewClient()
        Await PostLogin(Client, UserCode, Password)
        Return Client
    End Function

    ''' <summary>The Indent home page as the user sees it after logging in.</summary>
    Public Async Function HomePageOf(ByVal UserCode As String, ByVal Password As String) As Task(Of String)
        Return Await (Await PostLogin(NewClient(), UserCode, Password)).Content.ReadAsStringAsync()
    End Function

    ''' <summary>Runs a statement on the site's database; tests put back what they change.</summary>
    Public Sub Execute(ByVal Sql As String)
        Using connection As New MySqlConnection(ConnectionString)
            connection.Open()
            Using command As New MySqlCommand(Sql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
