''' <summary>The Login job, against the SQL Server stand-in of stubs/SqlServerStub started for each test.</summary>
Public Class LoginTests

    Public Sub New()
        FreshRegistry()
    End Sub

    <Fact>
    Public Sub LoginWithTheCodesOwnPasswordShowsTheRedirectAndHidesTheBar()
        Dim server As String = Nothing
        Using stub As Process = StartStub("<password>", server)
            Try
                Store("Prod", "Production box", "PRD", server)
                Using login As frmLogin = ShowLogin()
                    Assert.Equal("You are now redirected to User Login page.", PressLogin(login, "Success"))
                    Assert.False(Find(Of ProgressBar)(login, "prgsBar").Visible)
                    Assert.False(Find(Of Label)(login, "Label1").Visible)
                End Using
            Finally
                stub.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RefusedLoginShowsThatTheServerCouldNotBeFound()
        Dim server As String = Nothing
        Using stub As Process = StartStub("another password", server)
            Try
                Store("Prod", "Production box", "PRD", server)
                Using login As frmLogin = ShowLogin()
                    Assert.Equal("Requested server (" & server & ") could not be found.", PressLogin(login, "Error!"))
                End Using
            Finally
                stub.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Starts the stand-in on a free loopback port for user sa; returns once it listens.</summary>
    Private Shared Function StartStub(password As String, ByRef server As String) As Process
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = DirectCast(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServerStub.exe")
        Dim stub As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} sa ""{2}""", exe, port, password)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        stub.StandardOutput.ReadLine()
        server = "127.0.0.1," & port
        Return stub
    End Function

    ''' <summary>Presses Login on the first row and returns the text of the box titled title.</summary>
    Private Shared Function PressLogin(login As frmLogin, title As String) As String
        Dim message As String = Nothing
        WhenShown(title, Sub(box)
                             message = MessageText(box)
                             Press(box, "OK")
                         End Sub)
        Click(login, "btnSysLogin")
        Return message
    End Function

End Class
