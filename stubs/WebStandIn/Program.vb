' Stand-in for the web sites the Game Manager reaches: the download site (update.dat), the firmware
' host (sega_update_eu.img, sega_update_us.img) and the image search engine.
' Run as: mono WebStandIn.exe FOLDER PORT. It listens on 127.0.0.1 only and serves FOLDER's files by
' name; GET /search?q=... answers a page with an <img> for each image file in FOLDER whose file-name
' words all occur in the query.
Imports System.Net
Imports System.Web

Module Program

    ReadOnly imageTypes As String() = {".png", ".jpg", ".jpeg", ".gif", ".bmp"}

    Sub Main(args As String())
        Dim folder As String = IO.Path.GetFullPath(args(0))
        Dim address As String = "http://127.0.0.1:" & args(1) & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(address)
        listener.Start()
        Console.WriteLine("Serving " & folder & " at " & address)

        Do
            Dim context = listener.GetContext()
            Try
                Dim body As Byte()
                Dim name = IO.Path.GetFileName(Uri.UnescapeDataString(context.Request.Url.AbsolutePath))
                If name = "search" Then
                    body = Text.Encoding.UTF8.GetBytes(SearchPage(folder, address, If(context.Request.QueryString("q"), "")))
                    context.Response.ContentType = "text/html"
                ElseIf name <> "" AndAlso IO.File.Exists(IO.Path.Combine(folder, name)) Then
                    body = IO.File.ReadAllBytes(IO.Path.Combine(folder, name))
                Else
                    context.Response.StatusCode = 404
                    body = Text.Encoding.UTF8.GetBytes("Not found")
                End If
                context.Response.ContentLength64 = body.Length
                context.Response.OutputStream.Write(body, 0, body.Length)
            Finally
                context.Response.Close()
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' An HTML page with the full address of each image whose file-name words, split on "-", "_"
    ''' and spaces, all occur in the query, case-insensitive.
    ''' </summary>
    Function SearchPage(folder As String, address As String, query As String) As String
        Dim page As New Text.StringBuilder("<html><body>")
        For Each file In IO.Directory.GetFiles(folder)
            If Not imageTypes.Contains(IO.Path.GetExtension(file).ToLowerInvariant()) Then Continue For
            Dim words = IO.Path.GetFileNameWithoutExtension(file).Split({"-"c, "_"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            If words.All(Function(w) query.IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0) Then
                page.Append("<img src=""" & address & HttpUtility.UrlPathEncode(IO.Path.GetFileName(file)) & """>")
            End If
        Next
        Return page.Append("</body></html>").ToString()
    End Function

End Module
