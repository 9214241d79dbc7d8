Imports System
Imports System.Windows.Forms
Imports System.Configuration
Imports Cassini
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO

Partial Public Class Start
    Inherits System.Windows.Forms.Form
    Private srv As Server

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Start())
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Start_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The work runs from the timer rather than here so the splash can appear before the UI
        ' thread is blocked.
        timer.Enabled = True
    End Sub

    'starting at port 49000 to increment until we find a port that is not in use
    Private Function FindPort() As Integer
        Dim port As Integer
        ' Tries at most 152 ports, 49000 through 49151, and takes the lowest free one.
        For port = 49000 To 49151
            If PortIsFree(port) Then
                Return port
            End If
        Next
        ' With no free port the caller returns before starting the server, leaving the splash
        ' shown.
        Return -1
    End Function

    Private Function PortIsFree(ByVal port As Integer) As Boolean
        Dim client As New TcpClient
        Try
            ' A successful connect means something is already listening, so the port is taken; any
            ' failure at all counts as free.
            client.Connect("localhost", port)
            Return False
        Catch
            Return True
        Finally
            client.Close()
        End Try
    End Function

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer.Tick
        ' Turned off first so the startup runs only once.
        timer.Enabled = False

        lblAction.Text = "Initializing..."
        ' Repaint now, since no messages are processed until this handler returns.
        Me.Refresh()

        Dim port As Integer
        port = FindPort()
        If port < 0 Then
            Return
        End If

        lblAction.Text = "Starting program..."
        Me.Refresh()

        ' Get the current directory
        Dim path As String = Directory.GetCurrentDirectory
        ' grab the web root folder path from the config file
        Dim root As String = ConfigurationSettings.AppSettings("root")
        Dim rootPath As String
        ' Example: "C:\App" with root "site" gives "C:\App\site"; "C:\" gives "C:\site".
        If path.EndsWith("\") Then rootPath = path & root Else rootPath = path & "\" & root
        ' Create the server based on the web root folder
        srv = New Server(port, "/", rootPath)
        ' Start it
        srv.Start()

        'grab the home page from the config file
        Dim home As String = ConfigurationSettings.AppSettings("home")
        ' Create the url of the home page.
        Dim url As String = String.Format("http://localhost:{0}/{1}", port, home)

        'see if we need to make an initial request to the web server
        'to optimize performance for initial installations
        Dim optimize As Boolean = Boolean.Parse(ConfigurationSettings.AppSettings("optimize"))
        If optimize Then
            PerformInitialRequest(url)
        End If

        lblAction.Text = "Ready"
        Me.Refresh()
        ' Hidden, not closed, because closing the main form would end Application.Run.
        Me.Hide()

        'depending on the configured action, use the built-in browser,
        'start up Internet Explorer, or stop
        Dim action As Integer
        ' 0 opens the built-in browser, 1 opens Internet Explorer, and any other number stops at
        ' once.
        action = Integer.Parse(ConfigurationSettings.AppSettings("action"))
        If action = 0 Then
            Dim browser As New Browser(srv)
            browser.Show()
        Else
            If action = 1 Then
                StartIE(url)
            Else
                StopIt()
            End If
        End If

    End Sub

    'make a web request to optimize performance
    Private Sub PerformInitialRequest(ByVal url As String)
        lblAction.Text = "Starting program..."
        Me.Refresh()
        Dim web As New WebClient
        Dim stream As System.IO.Stream = web.OpenRead(url)
        stream.Close()
        web.Dispose()
    End Sub

    'start up Windows Internet Explorer, pointing it to our embedded Web server.
    Private Sub StartIE(ByVal url As String)
        Dim p As New Process
        ' Exited is raised only when this is set.
        p.EnableRaisingEvents = True
        p.StartInfo.FileName = "iexplore.exe"
        p.StartInfo.Arguments = url
        'attach handler so we can shutdown the webserver
        'when IE finally closes
        AddHandler p.Exited, AddressOf process_Exited
        p.Start()
    End Sub

    'stop the server and exit the program
    Private Sub StopIt()
        srv.Stop()
        Application.Exit()
    End Sub

    ' Called when the process exits.
    Public Sub process_Exited(ByVal sender As Object, ByVal e As EventArgs)
        ' Stop the server after IE has closed
        StopIt()
    End Sub

    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click

    End Sub
End Class
