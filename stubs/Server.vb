' Stand-in for the Cassini web server (Cassini.Server), which no registry serves: it serves the files under a
' folder on localhost:port through HttpListener, with a content type by extension, and a 404 for a missing file.
Imports System.IO
Imports System.Net
Imports System.Web

Namespace Cassini
    Public Class Server
        Private ReadOnly _port As Integer
        Private ReadOnly virtualPath As String
        Private ReadOnly physicalPath As String
        Private listener As HttpListener

        Public Sub New(ByVal port As Integer, ByVal virtualPath As String, ByVal physicalPath As String)
            _port = port
            Me.virtualPath = virtualPath
            Me.physicalPath = physicalPath
        End Sub

        Public ReadOnly Property Port() As Integer
            Get
                Return _port
            End Get
        End Property

        ' Returns at once; each request is answered in the background.
        Public Sub Start()
            listener = New HttpListener
            listener.Prefixes.Add(String.Format("http://localhost:{0}{1}", _port, virtualPath))
            listener.Start()
            listener.BeginGetContext(AddressOf Serve, listener)
        End Sub

        ' Frees the port; a second call does nothing.
        Public Sub [Stop]()
            If listener IsNot Nothing Then listener.Close()
            listener = Nothing
        End Sub

        Private Sub Serve(ByVal result As IAsyncResult)
            Dim listening As HttpListener = CType(result.AsyncState, HttpListener)
            Dim context As HttpListenerContext
            Try
                context = listening.EndGetContext(result)
                listening.BeginGetContext(AddressOf Serve, listening)
            Catch
                ' The listener was stopped.
                Return
            End Try
            Dim file As String = Path.Combine(physicalPath, _
                Uri.UnescapeDataString(context.Request.Url.AbsolutePath.Substring(virtualPath.Length)))
            If IO.File.Exists(file) Then
                Dim content As Byte() = IO.File.ReadAllBytes(file)
                context.Response.ContentType = MimeMapping.GetMimeMapping(file)
                context.Response.OutputStream.Write(content, 0, content.Length)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        End Sub
    End Class
End Namespace
