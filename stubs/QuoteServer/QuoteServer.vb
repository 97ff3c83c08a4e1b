' QuoteServer: a stand-in for the quote and chart servers that InstantTrade calls (query.yahooapis.com,
' ichart.finance.yahoo.com, ichart.yahoo.com, chart.finance.yahoo.com), which serve these URLs no more.
' It listens on a loopback port and the program reaches it as its HTTP proxy:
'     mono QuoteServer.exe 8118
'     http_proxy=http://127.0.0.1:8118 mono elnetroInstantTrade.exe
' Each symbol's daily prices are a random walk seeded from the symbol, computed on every request, so
' any symbol and range answer and one symbol's quote, history and charts agree.
Imports System.Globalization
Imports System.Security
Imports System.Text
Imports System.Threading
Imports ZedGraph

Public Module QuoteServer

    Private ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture

    Private Class DayPrice
        Public Day As Date
        Public Open, High, Low, Close As Double
        Public Volume As Integer
    End Class

    Sub Main(ByVal args As String())
        Start(Integer.Parse(args(0))).Join()
    End Sub

    ''' <summary>
    ''' Serves 127.0.0.1:port, one request a connection, on a background thread, and returns it.
    ''' </summary>
    Public Function Start(ByVal port As Integer) As Thread
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim server As New Thread(Sub()
                                     Do
                                         Using client = listener.AcceptTcpClient()
                                             Serve(client.GetStream())
                                         End Using
                                     Loop
                                 End Sub)
        server.IsBackground = True
        server.Start()
        Return server
    End Function

    Private Sub Serve(ByVal stream As NetworkStream)
        ' A proxy request names the whole URL: GET http://host/path?query HTTP/1.1
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim request = reader.ReadLine().Split(" "c)
        Do While reader.ReadLine() <> ""
        Loop
        Dim type = "image/png"
        Dim body = Answer(New Uri(request(1)), type)
        Dim status = "200 OK"
        If body Is Nothing Then
            status = "404 Not Found"
            type = "text/plain"
            body = Encoding.ASCII.GetBytes("Not found")
        End If
        Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf & _
            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>
    ''' The answer to one URL, told apart by host and path, or Nothing for a path it does not serve.
    ''' </summary>
    Private Function Answer(ByVal url As Uri, ByRef type As String) As Byte()
        Dim query As New Dictionary(Of String, String)
        For Each pair In url.Query.TrimStart("?"c).Split("&"c)
            Dim parts = pair.Split("="c)
            query(parts(0)) = Uri.UnescapeDataString(pair.Substring(parts(0).Length).TrimStart("="c).Replace("+", " "))
        Next
        Select Case url.Host & url.AbsolutePath
            Case "query.yahooapis.com/v1/public/yql"
                type = "text/xml"
                Return Encoding.UTF8.GetBytes(Quote(query("q")))
            Case "ichart.finance.yahoo.com/table.csv"
                type = "text/csv"
                Return Encoding.ASCII.GetBytes(History(query))
            Case "ichart.yahoo.com/t"
                Return Chart(query("s"), 1, 190, 95)
            Case "ichart.finance.yahoo.com/b"
                Return Chart(query("s"), 1, 512, 288)
            Case "ichart.finance.yahoo.com/w"
                Return Chart(query("s"), 5, 512, 288)
        End Select
        ' /c/6m/SYM, /c/1y/SYM, /c/5y/SYM
        Dim path = url.AbsolutePath.Split("/"c)
        If url.Host = "chart.finance.yahoo.com" AndAlso path.Length = 4 AndAlso path(1) = "c" Then
            Dim days = Array.IndexOf({"6m", "1y", "5y"}, path(2))
            If days >= 0 Then Return Chart(Uri.UnescapeDataString(path(3)), {126, 252, 1260}(days), 512, 288)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Every trading day (Monday to Friday) from 2000 to today, rounded to cents.
    ''' </summary>
    Private Function Walk(ByVal symbol As String) As List(Of DayPrice)
        Dim seed = 17
        For Each c In symbol
            seed = (seed * 31 + AscW(c)) Mod 1000003
        Next
        Dim random As New Random(seed)
        Dim close = Math.Round(100 + random.NextDouble() * 20000, 2)
        Dim days As New List(Of DayPrice)
        Dim day As New Date(2000, 1, 3)
        Do While day <= Date.Today
            If day.DayOfWeek <> DayOfWeek.Saturday AndAlso day.DayOfWeek <> DayOfWeek.Sunday Then
                Dim price As New DayPrice With {.Day = day, .Volume = random.Next(100000, 10000000)}
                price.Open = Math.Round(close * (1 + (random.NextDouble() - 0.5) * 0.01), 2)
                price.Close = Math.Round(price.Open * (1 + (random.NextDouble() - 0.5) * 0.03), 2)
                price.High = Math.Round(Math.Max(price.Open, price.Close) * (1 + random.NextDouble() * 0.01), 2)
                price.Low = Math.Round(Math.Min(price.Open, price.Close) * (1 - random.NextDouble() * 0.01), 2)
                close = price.Close
                days.Add(price)
            End If
            day = day.AddDays(1)
        Loop
        Return days
    End Function

    ''' <summary>
    ''' The quote of the symbol in the query's symbol in ("SYM"): the latest close, and its change
    ''' against the close before it. An empty symbol gives results without a quote.
    ''' </summary>
    Private Function Quote(ByVal q As String) As String
        Dim symbol = q.Substring(q.IndexOf("(""") + 2)
        symbol = symbol.Substring(0, symbol.IndexOf(""")"))
        Dim xml = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<query><results>"
        If symbol <> "" Then
            Dim days = Walk(symbol)
            Dim last = days(days.Count - 1).Close
            Dim before = days(days.Count - 2).Close
            xml &= String.Format(Invariant, "<quote symbol=""{0}""><LastTradePriceOnly>{1:0.00}</LastTradePriceOnly>" & _
                "<Change>{2:+0.00;-0.00}</Change><PercentChange>{3:+0.00;-0.00}%</PercentChange></quote>", _
                SecurityElement.Escape(symbol), last, last - before, (last - before) / before * 100)
        End If
        Return xml & "</results></query>"
    End Function

    ''' <summary>
    ''' The CSV of the symbol's trading days from a/b/c to d/e/f (months 0-based), newest first.
    ''' </summary>
    Private Function History(ByVal query As Dictionary(Of String, String)) As String
        Dim first As New Date(CInt(query("c")), CInt(query("a")) + 1, CInt(query("b")))
        Dim last As New Date(CInt(query("f")), CInt(query("d")) + 1, CInt(query("e")))
        Dim csv As New StringBuilder("Date,Open,High,Low,Close,Volume,Adj Close" & vbLf)
        For Each price In Walk(query("s")).AsEnumerable().Reverse()
            If price.Day >= first AndAlso price.Day <= last Then
                csv.AppendFormat(Invariant, "{0:yyyy-MM-dd},{1:0.00},{2:0.00},{3:0.00},{4:0.00},{5},{4:0.00}" & vbLf, _
                    price.Day, price.Open, price.High, price.Low, price.Close, price.Volume)
            End If
        Next
        Return csv.ToString()
    End Function

    ''' <summary>
    ''' A PNG line chart of the symbol's closes over its last days trading days, with the close
    ''' before them.
    ''' </summary>
    Private Function Chart(ByVal symbol As String, ByVal days As Integer, ByVal width As Integer, ByVal height As Integer) As Byte()
        Dim prices = Walk(symbol)
        Dim points As New PointPairList()
        For Each price In prices.Skip(Math.Max(0, prices.Count - days - 1))
            points.Add(New XDate(price.Day), price.Close)
        Next
        Dim pane As New GraphPane(New RectangleF(0, 0, width, height), symbol, "", "")
        pane.XAxis.Type = AxisType.Date
        pane.Legend.IsVisible = False
        pane.AddCurve(symbol, points, Color.Blue, SymbolType.None)
        pane.AxisChange()
        Using image = pane.GetImage(), png As New MemoryStream()
            image.Save(png, Imaging.ImageFormat.Png)
            Return png.ToArray()
        End Using
    End Function
End Module
