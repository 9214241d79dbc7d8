' Stand-in for Internet Explorer's WebBrowser ActiveX control (AxSHDocVw.AxWebBrowser), which needs COM and a
' renderer: it fetches each page over HTTP and shows its text, keeps a history for GoBack and GoForward, and
' prints the current page's text to the default printer.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Net
Imports System.Text.RegularExpressions

Namespace AxSHDocVw
    Public Class DWebBrowserEvents2_CommandStateChangeEvent
        Public command As Integer
        Public enable As Boolean

        Public Sub New(ByVal command As Integer, ByVal enable As Boolean)
            Me.command = command
            Me.enable = enable
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_CommandStateChangeEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_CommandStateChangeEvent)

    Public Class AxWebBrowser
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly history As New List(Of String)
        Private current As Integer = -1

        Public Event CommandStateChange As DWebBrowserEvents2_CommandStateChangeEventHandler

        Public Property OcxState() As AxHost.State

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Public Sub Navigate(ByVal url As String, ByRef flags As Object, ByRef targetFrameName As Object, ByRef postData As Object, ByRef headers As Object)
            history.RemoveRange(current + 1, history.Count - current - 1)
            history.Add(url)
            Display(history.Count - 1)
        End Sub

        ' Both throw where history has no such step, as the real control does.
        Public Sub GoBack()
            Display(current - 1)
        End Sub

        Public Sub GoForward()
            Display(current + 1)
        End Sub

        Private Sub Display(ByVal index As Integer)
            Dim html As String = New WebClient().DownloadString(history(index))
            current = index
            Text = Regex.Replace(html, "<[^>]*>", "").Trim()
            RaiseEvent CommandStateChange(Me, New DWebBrowserEvents2_CommandStateChangeEvent(2, current > 0))
            RaiseEvent CommandStateChange(Me, New DWebBrowserEvents2_CommandStateChangeEvent(1, current < history.Count - 1))
        End Sub

        ' Printing goes to the default printer with no dialog; without a printer PrintDocument throws.
        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT)
            If cmdID = SHDocVw.OLECMDID.OLECMDID_PRINT Then
                Dim document As New PrintDocument
                AddHandler document.PrintPage, Sub(sender, e) e.Graphics.DrawString(Text, Font, Brushes.Black, e.MarginBounds)
                document.Print()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace SHDocVw
    Public Enum OLECMDID
        OLECMDID_PRINT = 6
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_DONTPROMPTUSER = 2
    End Enum
End Namespace
