''' <summary>
''' Serves fixed pages on 127.0.0.1 from the test itself, one path each, until disposed.
''' </summary>
Public Class PageServer
    Implements IDisposable

    Private ReadOnly listener As New Net.HttpListener
    ''' <summary>
    ''' Page bodies by path, without the leading slash and already encoded.
    ''' </summary>
    Private ReadOnly pages As New Dictionary(Of String, Byte())
    Public ReadOnly Address As String
    ''' <summary>
    ''' Counts every request, found or not; the serving thread adds to it through Interlocked.
    ''' </summary>
    Public Requests As Integer

    Public Sub New()
        ' Binding to port 0 lets the system pick a free port, and the probe is stopped at once so
        ' HttpListener can take that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Address = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Address)
        listener.Start()
        ' A background thread does not keep the test process alive.
        Dim serving As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    ''' <summary>Adds a page whose text is sent in the named encoding; returns its URL.</summary>
    Public Function Add(path As String, html As String, encoding As String) As String
        ' The text is encoded once here, and adding the same path again replaces the page.
        pages(path) = Text.Encoding.GetEncoding(encoding).GetBytes(html)
        Return Address & path
    End Function

    Private Sub Serve()
        Try
            Do
                ' GetContext waits for the next request and throws once the listener is closed,
                ' which ends the loop.
                Dim context = listener.GetContext()
                Threading.Interlocked.Increment(Requests)
                Dim body As Byte() = Nothing
                ' A request for /plain is looked up as plain.
                If pages.TryGetValue(context.Request.Url.AbsolutePath.TrimStart("/"c), body) Then
                    context.Response.ContentType = "text/html"
                    context.Response.ContentLength64 = body.Length
                    context.Response.OutputStream.Write(body, 0, body.Length)
                Else
                    ' An unknown path gets 404 with no body.
                    context.Response.StatusCode = 404
                End If
                context.Response.Close()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
