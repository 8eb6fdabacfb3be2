' Stand-in for the vendor's download server (http://software-vendor.example/...), which can't be
' had here. It serves the files of one folder by URL path on the port given, and answers 404 for
' a missing file; it holds no answers of its own. The download center reaches it through
' http_proxy=http://127.0.0.1:PORT, so requests come in proxy form and only the path counts.
' It also stands in for the vendor's licence answer, and always refuses it: every request for a
' licence file (under LIZENZEN) gets 404, whatever the folder holds.
' Usage: mono DownloadServer.exe FOLDER PORT
Imports System.IO
Imports System.Net
Imports System.Threading

Public Module DownloadServer

    Sub Main(args As String())
        Start(args(0), CInt(args(1)))
        Console.WriteLine("Download server stand-in: " & Path.GetFullPath(args(0)) & " on port " & args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Starts serving Folder on Port in the background and returns the listener.</summary>
    Public Function Start(Folder As String, Port As Integer) As HttpListener
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://+:" & Port & "/")
        Listener.Start()
        Dim Worker As New Thread(Sub() Serve(Listener, Path.GetFullPath(Folder)))
        Worker.IsBackground = True
        Worker.Start()
        Return Listener
    End Function

    Private Const Lizenzen As String = "/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/LIZENZEN/"

    Private Sub Serve(Listener As HttpListener, Folder As String)
        Do While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim Anfrage As String = Uri.UnescapeDataString(Context.Request.Url.AbsolutePath)
            Dim Datei As String = Path.Combine(Folder, Anfrage.TrimStart("/"c))
            If File.Exists(Datei) AndAlso Not Anfrage.StartsWith(Lizenzen, StringComparison.OrdinalIgnoreCase) Then
                Dim Inhalt As Byte() = File.ReadAllBytes(Datei)
                Context.Response.ContentLength64 = Inhalt.Length
                Context.Response.OutputStream.Write(Inhalt, 0, Inhalt.Length)
            Else
                Context.Response.StatusCode = 404
            End If
            Context.Response.Close()
        Loop
    End Sub
End Module
