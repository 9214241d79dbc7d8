Imports System.Net.Sockets

Public Class LaunchTests

    ' Something listening on the port, as another program would.
    Private Function Hold(ByVal port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Return listener
    End Function

    <Fact>
    Public Sub Launch_ServesWebRootOnLowestFreePortAndHidesSplash()
        ' With 49000 held, the lowest free port from 49000 is 49001, which the server is expected
        ' to take.
        Dim taken As TcpListener = Hold(49000)
        Try
            Using app As New Program()
                Dim browser As Browser = Program.WaitForBrowser()
                Dim splash As Start = Program.WaitFor(Of Start)(Function(shown) True)
                ' Once the browser is up, the splash is still among the open forms but hidden,
                ' reading "Ready".
                Assert.False(splash.Visible)
                Assert.Equal("Ready", splash.Controls("lblAction").Text)
                Assert.Equal(49001, Program.PortOf(browser))

                Dim web As New WebClient()
                ' The served bytes must match the file exactly, and the content type follows from
                ' the .html extension.
                Assert.Equal(File.ReadAllBytes(Path.Combine(Program.Folder, "site", "index.html")), _
                             web.DownloadData("http://localhost:49001/index.html"))
                Assert.Equal("text/html", web.ResponseHeaders("Content-Type"))
                ' WebClient throws on a 404, and the exception carries the response with its
                ' status code.
                Dim missing As WebException = Assert.Throws(Of WebException)(Function() web.DownloadData("http://localhost:49001/missing.html"))
                Assert.Equal(HttpStatusCode.NotFound, CType(missing.Response, HttpWebResponse).StatusCode)
            End Using
        Finally
            ' Finally frees the port even when an assert fails, so later tests find it free.
            taken.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Launch_WithNoFreePort_StartsNoServerAndSplashStays()
        Dim taken As New List(Of TcpListener)
        ' Holds all 152 ports from 49000 to 49151, leaving none in that range to choose.
        For port As Integer = 49000 To 49151
            taken.Add(Hold(port))
        Next
        Try
            Using app As New Program()
                Dim splash As Start = Program.WaitFor(Of Start)(Function(shown) True)
                ' A second of waiting gives start-up time to run before the checks.
                Thread.Sleep(1000)
                ' Read on the splash's own thread, once its start-up has run.
                splash.Invoke(New MethodInvoker(Sub()
                                                    Assert.True(splash.Visible)
                                                    Assert.Equal("Initializing...", splash.Controls("lblAction").Text)
                                                    Assert.Empty(Application.OpenForms.OfType(Of Browser)())
                                                End Sub))
            End Using
        Finally
            taken.ForEach(Sub(listener) listener.Stop())
        End Try
    End Sub

    <Fact>
    Public Sub InternetExplorerAction_OpensHomePageAndEndsWhenItCloses()
        ' Launch sets the config's action to 1 and runs the executable under mono; it must exit
        ' within 30 seconds and print the home page text.
        Using foodSearch As Process = Program.Launch(1)
            Assert.True(foodSearch.WaitForExit(30000))
            Assert.Contains("Welcome to FoodSearch.", foodSearch.StandardOutput.ReadToEnd())
        End Using
        ' Port 49000 being free afterwards shows the server was stopped on exit.
        Assert.True(Program.IsFree(49000))
    End Sub

    <Fact>
    Public Sub StopAction_EndsAtOnce()
        ' Action 2 must end the process within 30 seconds and leave port 49000 free.
        Using foodSearch As Process = Program.Launch(2)
            Assert.True(foodSearch.WaitForExit(30000))
        End Using
        Assert.True(Program.IsFree(49000))
    End Sub

End Class
