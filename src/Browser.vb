' Shows pages from a local Cassini web server inside an embedded Internet Explorer control, using
' the window title and start page from the application settings. The constructor stores the Server
' before Load uses its port to build the start address. Closing the form or clicking Exit both
' stop the server and end the application. The Back, Forward, Print and About buttons turn black
' on hover and white on leave. The browser's command-state events decide whether Back and Forward
' are enabled.
Imports System.Configuration.ConfigurationSettings
Imports Cassini
Public Class Browser

    ''' <summary>
    ''' The server must be set before the form loads, because Load reads its Port and the Closed and
    ''' Exit handlers call Stop on it.
    ''' </summary>
    Public Sub New(ByVal server As Server)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        srv = server
    End Sub

    ''' <summary>
    ''' Shared by Load, Closed and BtnExit_Click.
    ''' </summary>
    Private srv As Server

    Private Sub Browser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppSettings("title")
        Dim def_page As String = AppSettings("home")
        ' Left as Nothing and passed to all four optional Navigate arguments.
        Dim flags As Object
        internetExplorer.Navigate( _
          String.Format("http://localhost:{0}/{1}", srv.Port, def_page), _
          flags, flags, flags, flags)
    End Sub

    Private Sub Browser_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The server is stopped before the application exits.
        srv.Stop()
        Application.Exit()
    End Sub

    Private Sub internetExplorer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles internetExplorer.SizeChanged
        internetExplorer.Width = internetExplorer.Width
    End Sub

    Private Sub BtnExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.MouseHover
        ' Every button follows the same pattern: black while hovered, white again on leave or
        ' click.
        BtnExit.ForeColor = Color.Black
    End Sub

    Private Sub BtnExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.MouseLeave
        BtnExit.ForeColor = Color.White
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Resets the hover colour, since the click comes while the pointer is still over the
        ' button.
        BtnExit.ForeColor = Color.White
        srv.Stop()
        Application.Exit()
    End Sub

    Private Sub BtnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.MouseHover
        BtnPrint.ForeColor = Color.Black
    End Sub

    Private Sub BtnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.MouseLeave
        BtnPrint.ForeColor = Color.White
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.ForeColor = Color.White
        Try
            ' Prints without showing a dialog, and any exception is ignored.
            internetExplorer.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DONTPROMPTUSER)
        Catch
        End Try
    End Sub

    Private Sub BtnBack_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBack.MouseHover
        BtnBack.ForeColor = Color.Black
    End Sub

    Private Sub BtnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        BtnBack.ForeColor = Color.White
        Try
            ' Any exception from GoBack is ignored, so the form stays open.
            internetExplorer.GoBack()
        Catch
        End Try
    End Sub

    Private Sub BtnBack_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBack.MouseLeave
        BtnBack.ForeColor = Color.White
    End Sub

    Private Sub BtnForward_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnForward.MouseHover
        BtnForward.ForeColor = Color.Black
    End Sub

    Private Sub BtnForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnForward.Click
        BtnForward.ForeColor = Color.White
        Try
            internetExplorer.GoForward()
        Catch
        End Try
    End Sub

    Private Sub BtnForward_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnForward.MouseLeave
        BtnForward.ForeColor = Color.White
    End Sub

    Private Sub BtnAbout_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAbout.MouseHover
        BtnAbout.ForeColor = Color.Black
    End Sub

    Private Sub BtnAbout_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAbout.MouseLeave
        BtnAbout.ForeColor = Color.White
    End Sub

    Private Sub BtnAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAbout.Click
        BtnAbout.ForeColor = Color.White
        ' Shown modally with this form as owner, then disposed, because a dialog is not disposed
        ' when it closes.
        Dim FrmAbout As New FrmAbout
        FrmAbout.ShowDialog(Me)
        FrmAbout.Dispose()
    End Sub

    Private Sub internetExplorer_CommandStateChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_CommandStateChangeEvent) Handles internetExplorer.CommandStateChange
        ' In DWebBrowserEvents2, command 2 means navigate back and 1 means navigate forward. Other
        ' values, such as -1 for toolbar updates, are ignored.
        Select Case e.command
            Case 2 'Back
                BtnBack.Enabled = e.enable
            Case 1 'Forward
                BtnForward.Enabled = e.enable
        End Select
    End Sub

End Class
