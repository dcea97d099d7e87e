' Stand-in for Banxico's SIE web service (series SF43718, FIX exchange rate), which can't be reached
' here: serves the rates from a file for LORDEREL's tests and local runs.
'
' Usage: dotnet Banxico.dll <port> <rates file>
' The rates file has one "yyyy-MM-dd;rate" line per day; blank lines and lines starting with '#'
' are ignored. It is re-read on every request, so tests can rewrite it while the stub runs.
' GET .../series/SF43718/datos/{desde}/{hasta} (dates yyyy-MM-dd, query string ignored) answers one
' entry per calendar day of the range, ascending, with "N/E" for days missing from the file.

Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.Json

Module Program

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length <> 2 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: dotnet Banxico.dll <port> <rates file>")
            Return 2
        End If
        Dim ratesFile = args(1)

        Dim listener As New HttpListener()
        listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        listener.Start()
        Console.WriteLine($"listening on 127.0.0.1:{port}")

        Do
            Dim ctx = listener.GetContext()
            Try
                Handle(ctx, ratesFile)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                Reply(ctx.Response, 500, "text/plain", ex.Message)
            End Try
        Loop
    End Function

    Private Sub Handle(ctx As HttpListenerContext, ratesFile As String)
        ' Path ends in /series/SF43718/datos/{desde}/{hasta}; anything before /series is ignored.
        Dim parts = ctx.Request.Url.AbsolutePath.Trim("/"c).Split("/"c)
        Dim n = parts.Length
        Dim desde, hasta As Date
        If ctx.Request.HttpMethod <> "GET" OrElse n < 5 OrElse
           parts(n - 5) <> "series" OrElse parts(n - 4) <> "SF43718" OrElse parts(n - 3) <> "datos" OrElse
           Not Date.TryParseExact(parts(n - 2), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, desde) OrElse
           Not Date.TryParseExact(parts(n - 1), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, hasta) Then
            Reply(ctx.Response, 404, "text/plain", "not found")
            Return
        End If

        Dim rates = ReadRates(ratesFile)
        Dim datos As New List(Of Dictionary(Of String, String))
        Dim day = desde
        While day <= hasta
            Dim rate As String = Nothing
            If Not rates.TryGetValue(day, rate) Then rate = "N/E"
            datos.Add(New Dictionary(Of String, String) From {
                {"fecha", day.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)},
                {"dato", rate}})
            day = day.AddDays(1)
        End While

        Dim serie As New Dictionary(Of String, Object) From {
            {"idSerie", "SF43718"},
            {"titulo", "Tipo de cambio Pesos por dólar E.U.A. Tipo de cambio para solventar obligaciones denominadas en moneda extranjera Fecha de determinación (FIX)"},
            {"datos", datos}}
        Dim body As New Dictionary(Of String, Object) From {
            {"bmx", New Dictionary(Of String, Object) From {{"series", New Object() {serie}}}}}
        Reply(ctx.Response, 200, "application/json; charset=utf-8", JsonSerializer.Serialize(body))
    End Sub

    ' Reads "yyyy-MM-dd;rate" lines; the rate text is kept as written in the file.
    Private Function ReadRates(path As String) As Dictionary(Of Date, String)
        Dim rates As New Dictionary(Of Date, String)
        For Each raw In File.ReadAllLines(path)
            Dim line = raw.Trim()
            If line = "" OrElse line.StartsWith("#"c) Then Continue For
            Dim fields = line.Split(";"c)
            Dim fecha As Date
            If fields.Length <> 2 OrElse Not Date.TryParseExact(fields(0).Trim(), "yyyy-MM-dd",
                    CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) Then
                Throw New FormatException($"bad line in {path}: {raw}")
            End If
            rates(fecha) = fields(1).Trim()
        Next
        Return rates
    End Function

    Private Sub Reply(resp As HttpListenerResponse, status As Integer, contentType As String, text As String)
        Dim bytes = Encoding.UTF8.GetBytes(text)
        resp.StatusCode = status
        resp.ContentType = contentType
        resp.ContentLength64 = bytes.Length
        resp.OutputStream.Write(bytes, 0, bytes.Length)
        resp.Close()
    End Sub

End Module
