Imports System.Net.Sockets

Public Class LaunchTests

    ' Something listening on the port, as another program would; a closed connection's wait doesn't stop it.
    Private Function Hold(ByVal port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Return listener
    End Function

    <Fact>
    Public Sub Launch_ServesWebRootOnLowestFreePortAndHidesSplash()
        Dim taken As TcpListener = Hold(49000)
        Try
            Using program As New Program()
                Dim browser As Browser = program.WaitFor(Of Browser)()
                Dim splash As Start = program.WaitFor(Of Start)()
                Assert.False(splash.Visible)
                Assert.Equal("Ready", splash.Controls("lblAction").Text)
                Assert.Equal(49001, program.PortOf(browser))

                Dim web As New WebClient()
                Assert.Equal(File.ReadAllBytes(Path.Combine(program.Folder, "site", "index.html")), _
                             web.DownloadData("http://localhost:49001/index.html"))
                Assert.Equal("text/html", web.ResponseHeaders("Content-Type"))
                Dim missing As WebException = Assert.Throws(Of WebException)(Function() web.DownloadData("http://localhost:49001/missing.html"))
                Assert.Equal(HttpStatusCode.NotFound, CType(missing.Response, HttpWebResponse).StatusCode)
            End Using
        Finally
            taken.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Launch_WithNoFreePort_StartsNoServerAndSplashStays()
        Dim taken As New List(Of TcpListener)
        For port As Integer = 49000 To 49151
            taken.Add(Hold(port))
        Next
        Try
            Using program As New Program()
                Dim splash As Start = program.WaitFor(Of Start)()
                Thread.Sleep(3000)
                Assert.True(splash.Visible)
                Assert.Equal("Initializing...", splash.Controls("lblAction").Text)
                Assert.Empty(Application.OpenForms.OfType(Of Browser)())
            End Using
        Finally
            taken.ForEach(Sub(listener) listener.Stop())
        End Try
    End Sub

    <Fact>
    Public Sub InternetExplorerAction_OpensHomePageAndEndsWhenItCloses()
        Using foodSearch As Process = Program.Launch(1)
            Assert.True(foodSearch.WaitForExit(30000))
            Assert.Contains("Welcome to FoodSearch.", foodSearch.StandardOutput.ReadToEnd())
        End Using
        Assert.True(Program.IsFree(49000))
    End Sub

    <Fact>
    Public Sub StopAction_EndsAtOnce()
        Using foodSearch As Process = Program.Launch(2)
            Assert.True(foodSearch.WaitForExit(30000))
        End Using
        Assert.True(Program.IsFree(49000))
    End Sub

End Class
