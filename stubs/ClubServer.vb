' Stand-in for the club's download server, which no machine here reaches. It serves
' GET /download/tenmaster.csv.zip on 127.0.0.1 at the port it is given, zipping the made-up roster
' tenmaster.csv kept beside it when asked. The club's server also holds the dues that mlup's
' licence check reads; every member's dues in this roster have expired, so the check always refuses.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Threading

Public Module ClubServer
    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "8010")
        Start(port)
        Console.WriteLine("Club server stand-in on http://127.0.0.1:" & port & "/download/tenmaster.csv.zip")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Function Start(port As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener)) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(listener As HttpListener)
        Dim roster = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "tenmaster.csv")
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch
                Exit While
            End Try
            If context.Request.HttpMethod = "GET" AndAlso context.Request.Url.AbsolutePath = "/download/tenmaster.csv.zip" Then
                Dim zipped As New MemoryStream
                Using archive As New ZipArchive(zipped, ZipArchiveMode.Create, True)
                    archive.CreateEntryFromFile(roster, "tenmaster.csv")
                End Using
                context.Response.ContentType = "application/zip"
                context.Response.ContentLength64 = zipped.Length
                zipped.WriteTo(context.Response.OutputStream)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        End While
    End Sub
End Module
