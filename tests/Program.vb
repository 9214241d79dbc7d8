Imports System.Net.Sockets
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' FoodSearch run by its own Main in the tests' process, on a UI thread of its own, from the tests' folder where
' its config and web root lie.
Friend Class Program
    Implements IDisposable

    Public Shared ReadOnly Folder As String = Path.GetDirectoryName(GetType(Program).Assembly.Location)
    Private ReadOnly ui As New Thread(AddressOf Start.Main)

    Public Sub New()
        Environment.CurrentDirectory = Folder
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    ' The first open form of the type that the given test finds ready.
    Public Shared Function WaitFor(Of T As Form)(ByVal ready As Func(Of T, Boolean)) As T
        For i As Integer = 1 To 100
            Dim found As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(form) form.IsHandleCreated AndAlso ready(form))
            If found IsNot Nothing Then Return found
            Thread.Sleep(100)
        Next
        Throw New TimeoutException(GetType(T).Name & " did not open")
    End Function

    ' The browser window once it shows a page.
    Public Shared Function WaitForBrowser() As Browser
        Return WaitFor(Of Browser)(Function(browser) Page(browser).Text <> "")
    End Function

    Public Shared Function Page(ByVal browser As Browser) As AxSHDocVw.AxWebBrowser
        Return browser.Controls.OfType(Of AxSHDocVw.AxWebBrowser)().Single()
    End Function

    ' True once Main has returned.
    Public Function Ended() As Boolean
        Return ui.Join(10000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the browser stops its server too; the splash alone is ended as it stands.
        If ui.IsAlive Then
            Dim last As Form = Application.OpenForms(Application.OpenForms.Count - 1)
            last.Invoke(New MethodInvoker(AddressOf last.Close))
        End If
        ui.Join()
    End Sub

    Public Shared Function PortOf(ByVal browser As Browser) As Integer
        Dim srv As Cassini.Server = GetType(Browser).GetField("srv", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(browser)
        Return srv.Port
    End Function

    Public Shared Function IsFree(ByVal port As Integer) As Boolean
        Try
            Using client As New TcpClient("localhost", port)
            End Using
            Return False
        Catch ex As SocketException
            Return True
        End Try
    End Function

    ' Starts FoodSearch.exe with mono as a user does, from a copy of its folder whose config has the action given.
    Public Shared Function Launch(ByVal action As Integer) As Process
        Dim copy As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        FileIO.FileSystem.CopyDirectory(Folder, copy)
        Dim config As String = Path.Combine(copy, "FoodSearch.exe.config")
        File.WriteAllText(config, File.ReadAllText(config).Replace("""action"" value=""0""", """action"" value=""" & action & """"))
        Dim info As New ProcessStartInfo("mono", "FoodSearch.exe")
        info.WorkingDirectory = copy
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Return Process.Start(info)
    End Function
End Class
