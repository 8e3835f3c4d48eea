' Stand-in for the web portal that PortalBot searches (the real one is an outside server):
' GET /busca?q=TERM answers a page with one <li> for each line of paginas.txt that holds TERM, ignoring case.
Module Program
    Sub Main(ByVal args As String())
        Dim paginas = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "paginas.txt"))
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:8080/"))
        listener.Start()
        Do
            Dim ctx = listener.GetContext()
            Dim termo = If(ctx.Request.QueryString("q"), "")
            Dim html As New Text.StringBuilder("<html><body><ul>")
            For Each p In paginas.Where(Function(l) l.IndexOf(termo, StringComparison.OrdinalIgnoreCase) >= 0)
                html.Append("<li>" & Net.WebUtility.HtmlEncode(p) & "</li>")
            Next
            Dim bytes = Text.Encoding.UTF8.GetBytes(html.Append("</ul></body></html>").ToString)
            ctx.Response.ContentType = "text/html; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub
End Module
