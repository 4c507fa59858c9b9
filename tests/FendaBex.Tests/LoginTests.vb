''' <summary>The Login job, against the SQL Server stand-in of stubs/SqlServerStub started for each test.</summary>
Public Class LoginTests

    Public Sub New()
        FreshRegistry()
    End Sub

    ''' <summary>With the password that the settings hold by default, then with one set in them.</summary>
    <Fact>
    Public Sub LoginWithTheSetPasswordShowsTheRedirectAndHidesTheBar()
        Dim loggedIn As Action(Of String, frmLogin) = Sub(server, login)
                                                          Assert.Equal("You are now redirected to User Login page.", PressLogin(login, "Success"))
                                                          Assert.False(Find(Of ProgressBar)(login, "prgsBar").Visible)
                                                          Assert.False(Find(Of Label)(login, "Label1").Visible)
                                                      End Sub
        LoginAgainstStub("<password>", loggedIn)
        Dim settings = DirectCast(GetType(frmLogin).Assembly.GetType("FendaBex.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("SqlPassword") = "set for the tests"
        Try
            LoginAgainstStub("set for the tests", loggedIn)
        Finally
            settings.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub RefusedLoginShowsThatTheServerCouldNotBeFound()
        LoginAgainstStub("another password", Sub(server, login)
                                                 Assert.Equal("Requested server (" & server & ") could not be found.", PressLogin(login, "Error!"))
                                             End Sub)
    End Sub

    ''' <summary>
    ''' Starts the stand-in on a free loopback port for user sa and password, stores a system that
    ''' points at it and runs check on frmLogin, showing that system.
    ''' </summary>
    Private Shared Sub LoginAgainstStub(password As String, check As Action(Of String, frmLogin))
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = DirectCast(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim server As String = "127.0.0.1," & port
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServerStub.exe")
        Using stub As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} sa ""{2}""", exe, port, password)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Try
                stub.StandardOutput.ReadLine()
                Store("Prod", "Production box", "PRD", server)
                Using login As frmLogin = ShowLogin()
                    check(server, login)
                End Using
            Finally
                stub.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Presses Login on the first row and returns the text of the box titled title.</summary>
    Private Shared Function PressLogin(login As frmLogin, title As String) As String
        Dim said As List(Of String) = Answer(title, "OK")
        Click(login, "btnSysLogin")
        Return said.Single()
    End Function

End Class
