' Watches three symbols live and charts the price history of one chosen symbol. Load fills the
' symbol combo box from settings, restores the three live symbols and starts a timer, and each
' tick fetches quote XML through ObtainStockData and a small chart picture through DownloadImage
' for each live symbol. The download button calls DownloadData, which leaves the raw CSV text in
' the shared history field, then parses it into the shared dt table and passes that to
' CreateChartOHLC and CreateMMChart. Those two add points to lists that outlive each click, so
' every click after the first clears them before redrawing. Save reuses DownloadData and writes
' history unparsed, and Exit stores the three live symbols back into settings.
Imports System.IO
Imports ZedGraph
Imports System.Xml

Public Class InstantTrade

    ' Inizializzo l'elenco dei titoli
    Private StockIndexArray As String()
    ''' <summary>
    ''' WithEvents lets the Handles clause on tradetimer_Tick attach as soon as Load assigns a new
    ''' Timer here.
    ''' </summary>
    Private WithEvents tradetimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Stays True until the first parse in DownloadButton_Click, because splOHLC is still Nothing
    ''' before the first CreateChartOHLC and clearing it then would throw.
    ''' </summary>
    Dim firstTime As Boolean
    Private Sub InstantTrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Inizializzazione dell'elenco degli indici da controllare
        Dim r As Long

        TitoloComboBox.Items.Clear()

        ' Items are split on commas and kept as they are, with no trimming, so an empty setting
        ' gives a single empty item.
        StockIndexArray = My.Settings.StockIndexList.Split(",")

        ' Riempio il ComboBox del titolo
        For r = LBound(StockIndexArray) To UBound(StockIndexArray)
            TitoloComboBox.Items.Add(StockIndexArray(r))
        Next

        InstTradeIndex1.Text = My.Settings.IstantStock1
        InstTradeIndex2.Text = My.Settings.IstantStock2
        InstTradeIndex3.Text = My.Settings.IstantStock3

        ' A Windows Forms timer raises Tick on the UI thread, which is why the tick handler can
        ' write to labels and open message boxes directly; 10000 ms makes one refresh every ten
        ' seconds.
        tradetimer = New System.Windows.Forms.Timer()
        tradetimer.Interval = 10000
        tradetimer.Enabled = True

        ' Inizializzazione del date prendendo sei mesi di data
        DalDatePicker.Value = DateTime.Now.AddMonths(-6)
        ' The default range passes the start-before-end test used by DownloadData and
        ' DownloadButton_Click.
        AlDatePicker.Value = DateTime.Now

        firstTime = True

        ' Labels for graph
        DataOHLCGraph.GraphPane.Title.Text = "Stock graph"
        DataOHLCGraph.GraphPane.XAxis.Title.Text = "Date"
        DataOHLCGraph.GraphPane.YAxis.Title.Text = "Index"

        DataMMGraph.GraphPane.Title.Text = "Stock graph"
        DataMMGraph.GraphPane.XAxis.Title.Text = "Date"
        DataMMGraph.GraphPane.YAxis.Title.Text = "Index"

        ' One DetailIndex form is made here and shared by all three chart click handlers.
        Detail = New DetailIndex

    End Sub

    ''' <summary>
    ''' The symbol is placed unescaped between the encoded quotes of the query. The response body
    ''' comes back as a string; on a WebException a message box is shown and "" is returned, and
    ''' LoadXml in the tick then throws on that empty text, so its own Catch shows a second box.
    ''' </summary>
    Public Function ObtainStockData(ByVal Index) As String
        urlTemplate = "http://query.yahooapis.com/v1/public/yql?q=select%20*%20from%20yahoo.finance.quotes%20where%20symbol%20in%20%28%22" & Index & "%22%29&env=store%3A%2F%2F" _
                            & "datatables.org%2Falltableswithkeys"
        ' wc is a field also used by DownloadData; each call makes a new client and disposes it in
        ' Finally.
        wc = New System.Net.WebClient()
        Try

            Return wc.DownloadString(urlTemplate)
        Catch ex As System.Net.WebException
            MessageBox.Show( _
            "Download data error from Yahoo! Finanza" + vbNewLine + vbNewLine + ex.ToString(), _
            "Mini Instant trade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation _
            )
            Return ""
        Finally
            wc.Dispose()
        End Try
    End Function

    Private urlTemplate As String
    Private history As String
    Private wc As System.Net.WebClient

    ''' <summary>
    ''' Fills history with the CSV text for TitoloComboBox's symbol between the two pickers. If the
    ''' test below fails, nothing is fetched and history keeps whatever it held before. The month
    ''' tags take a zero-based month, so a start in March becomes 2 while its day and year go in
    ''' unchanged.
    ''' </summary>
    Private Sub DownloadData()

        ' Inizializzo con i valori precedenti
        urlTemplate = "http://ichart.finance.yahoo.com/table.csv?s=[symbol]&a=[startMonth]&b=[startDay]&c=[startYear]&d=[endMonth]&e=[endDay]&f=[endYear]&g=d&ignore=.csv"

        If TitoloComboBox.Text <> "" And DalDatePicker.Value < AlDatePicker.Value Then
            'Start Month{0-indexed value of Jan:'0', Feb:'1', Mar:'2' etc}   = a
            'Start Day{1-indexed value di 1, 2, 3 etc}                      = b
            'Start year{yyyy}                                               = c
            'End Month{0-indexed value of Jan:'0', Feb:'1', Mar:'2' etc}    = d
            'End Day{1-indexed value di 1, 2, 3 etc}                        = e
            'End year{yyyy}                                                 = f
            'g = Interval of data:'d' - Daily, 'w' - Weekly, 'm' - Monthly

            'Replacing the tags with proper values passed

            'Start Month{0-indexed value di Jan:'0', Feb:'1', Mar:'2' etc}
            urlTemplate = urlTemplate.Replace("[startMonth]", (DalDatePicker.Value.Month - 1).ToString())
            'Start Day{1-indexed value di 1, 2, 3 etc}
            urlTemplate = urlTemplate.Replace("[startDay]", DalDatePicker.Value.Day.ToString())
            'Start year{yyyy}
            urlTemplate = urlTemplate.Replace("[startYear]", DalDatePicker.Value.Year.ToString())

            'End Month{0-indexed value di Jan:'0', Feb:'1', Mar:'2' etc}
            urlTemplate = urlTemplate.Replace("[endMonth]", (AlDatePicker.Value.Month - 1).ToString())
            'End Day{1-indexed value di 1, 2, 3 etc}
            urlTemplate = urlTemplate.Replace("[endDay]", AlDatePicker.Value.Day.ToString())
            'End year{yyyy}
            urlTemplate = urlTemplate.Replace("[endYear]", AlDatePicker.Value.Year.ToString())

            'The stock symbol is passed in a text box control
            urlTemplate = urlTemplate.Replace("[symbol]", TitoloComboBox.Text)
            ' Reset before the request, so a failed download leaves an empty string rather than
            ' the previous symbol's data.
            history = String.Empty
            wc = New System.Net.WebClient()
            Try

                history = wc.DownloadString(urlTemplate)
            Catch ex As System.Net.WebException
                MessageBox.Show( _
                    "Download data error from Yahoo! Finanza" + vbNewLine + vbNewLine + ex.ToString(), _
                    "Mini Instant trade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation _
                )
            Finally
                wc.Dispose()
            End Try
        End If

    End Sub

    Private _Image As Image

    ''' <summary>
    ''' Returns the picture read from the response stream, or Nothing after a message box on any
    ''' exception, including a timeout or data that is not an image.
    ''' </summary>
    Private Function DownloadImage(ByVal _URL As String) As System.Drawing.Image
        Dim _tmpImage As System.Drawing.Image = Nothing

        Try
            ' Open a connection
            Dim _HttpWebRequest As System.Net.HttpWebRequest = DirectCast(System.Net.HttpWebRequest.Create(_URL), System.Net.HttpWebRequest)

            _HttpWebRequest.AllowWriteStreamBuffering = True

            ' You can also specify additional header values like 
            ' the user agent or the referer:
            _HttpWebRequest.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1)"
            _HttpWebRequest.Referer = "http://www.google.com/"
            ' 10000 ms, the same as the timer interval.
            _HttpWebRequest.Timeout = 10000

            ' Request response:
            Using _WebResponse As System.Net.WebResponse = _HttpWebRequest.GetResponse()

                ' Open data stream:
                Dim _WebStream As System.IO.Stream = _WebResponse.GetResponseStream()

                ' convert webstream to image
                _tmpImage = Image.FromStream(_WebStream)
            End Using
        Catch _Exception As Exception
            MessageBox.Show( _
                    "Download data error from Yahoo! Finanza" + vbNewLine + vbNewLine + _Exception.ToString(), _
                    "Mini Instant trade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation _
                )
            ' Error
            Return Nothing
        End Try

        Return _tmpImage
    End Function

    ' True while a tick runs, so that a tick that comes while one of its message boxes is open
    ' does nothing.
    Private ticking As Boolean
    ''' <summary>
    ''' Updates the three live rows in order, symbol 1, 2 and then 3, each with the same steps: load
    ''' the quote XML, copy the text of the first LastTradePriceOnly, Change and PercentChange
    ''' elements, colour the change, then swap in the chart picture. Any exception ends the whole
    ''' tick in the Catch, so the symbols after the failing one keep their old values until the next
    ''' tick.
    ''' </summary>
    Private Sub tradetimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tradetimer.Tick
        If ticking Then Exit Sub
        ticking = True
        Try
            Dim xmlStocksDoc As New XmlDocument()
            ' With no resolver, LoadXml does not fetch external DTDs or entities named in the
            ' response.
            xmlStocksDoc.XmlResolver = Nothing
            xmlStocksDoc.LoadXml(ObtainStockData(InstTradeIndex1.Text))
            Dim LastTradePriceOnlyNodeList = xmlStocksDoc.GetElementsByTagName("LastTradePriceOnly")
            ' If the element is missing, the list's item 0 is Nothing, and InnerText then throws
            ' into the Catch below.
            InsTradeValue1.Text = LastTradePriceOnlyNodeList(0).InnerText
            Dim ChangeNodeList = xmlStocksDoc.GetElementsByTagName("Change")
            InsTradeVar1.Text = ChangeNodeList(0).InnerText
            Dim PercentChangeNodeList = xmlStocksDoc.GetElementsByTagName("PercentChange")
            InsTradeVarP1.Text = PercentChangeNodeList(0).InnerText

            ' Coloro di rosso o verde dipendendo se è negativo
            If InsTradeVar1.Text < 0.0 Then
                ' The comparison converts the label text to Double, so "-0.35" gives red while
                ' "0.00" or "+0.35" gives green; text that is not a number throws into the Catch.
                InsTradeVar1.ForeColor = Color.FromArgb(192, 0, 0)
                InsTradeVarP1.ForeColor = Color.FromArgb(192, 0, 0)
            Else
                InsTradeVar1.ForeColor = Color.ForestGreen
                InsTradeVarP1.ForeColor = Color.ForestGreen
            End If

            _Image = DownloadImage("http://ichart.yahoo.com/t?s=" + InstTradeIndex1.Text)
            If Not _Image Is Nothing Then
                ' The old picture is disposed before it is replaced, so a new image every ten
                ' seconds does not keep the previous ones alive; when the download fails, the old
                ' picture stays.
                If Not InsTradeChart1.Image Is Nothing Then InsTradeChart1.Image.Dispose()
                InsTradeChart1.Image = _Image
            End If

            ' The same XmlDocument is reused, and LoadXml replaces all of its previous content.
            xmlStocksDoc.LoadXml(ObtainStockData(InstTradeIndex2.Text))
            LastTradePriceOnlyNodeList = xmlStocksDoc.GetElementsByTagName("LastTradePriceOnly")
            InsTradeValue2.Text = LastTradePriceOnlyNodeList(0).InnerText
            ChangeNodeList = xmlStocksDoc.GetElementsByTagName("Change")
            InsTradeVar2.Text = ChangeNodeList(0).InnerText
            PercentChangeNodeList = xmlStocksDoc.GetElementsByTagName("PercentChange")
            InsTradeVarP2.Text = PercentChangeNodeList(0).InnerText

            ' Coloro di rosso o verde dipendendo se è negativo
            If InsTradeVar2.Text < 0.0 Then
                InsTradeVar2.ForeColor = Color.FromArgb(192, 0, 0)
                InsTradeVarP2.ForeColor = Color.FromArgb(192, 0, 0)
            Else
                InsTradeVar2.ForeColor = Color.ForestGreen
                InsTradeVarP2.ForeColor = Color.ForestGreen
            End If

            _Image = DownloadImage("http://ichart.yahoo.com/t?s=" + InstTradeIndex2.Text)
            If Not _Image Is Nothing Then
                If Not InsTradeChart2.Image Is Nothing Then InsTradeChart2.Image.Dispose()
                InsTradeChart2.Image = _Image
            End If

            xmlStocksDoc.LoadXml(ObtainStockData(InstTradeIndex3.Text))
            LastTradePriceOnlyNodeList = xmlStocksDoc.GetElementsByTagName("LastTradePriceOnly")

            InsTradeValue3.Text = LastTradePriceOnlyNodeList(0).InnerText
            ChangeNodeList = xmlStocksDoc.GetElementsByTagName("Change")
            InsTradeVar3.Text = ChangeNodeList(0).InnerText
            PercentChangeNodeList = xmlStocksDoc.GetElementsByTagName("PercentChange")
            InsTradeVarP3.Text = PercentChangeNodeList(0).InnerText

            ' Coloro di rosso o verde dipendendo se è negativo
            If InsTradeVar3.Text < 0.0 Then
                InsTradeVar3.ForeColor = Color.FromArgb(192, 0, 0)
                InsTradeVarP3.ForeColor = Color.FromArgb(192, 0, 0)
            Else
                InsTradeVar3.ForeColor = Color.ForestGreen
                InsTradeVarP3.ForeColor = Color.ForestGreen
            End If

            _Image = DownloadImage("http://ichart.yahoo.com/t?s=" + InstTradeIndex3.Text)
            If Not _Image Is Nothing Then
                If Not InsTradeChart3.Image Is Nothing Then InsTradeChart3.Image.Dispose()
                InsTradeChart3.Image = _Image
            End If

        Catch ex As Exception
            MessageBox.Show( _
                              "Download instant data error from Yahoo! Finanza" + vbNewLine + vbNewLine + ex.ToString(), _
                              "Mini Instant trade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation _
                          )
        Finally
            ' Cleared in Finally so that a tick that failed does not block every later tick.
            ticking = False
        End Try

    End Sub

    Dim myPaneOHLC As GraphPane
    Dim splOHLC As StockPointList
    Dim myPaneMM As GraphPane
    ''' <summary>
    ''' Both lists are bound to the moving-average curves on the first CreateMMChart, so they are
    ''' cleared and never replaced, and the curves keep pointing at them.
    ''' </summary>
    Dim list As New PointPairList
    Dim list2 As New PointPairList
    ''' <summary>
    ''' Rebuilt on each download click from history.
    ''' </summary>
    Dim dt As DataTable
    Private Sub DownloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        If TitoloComboBox.Text <> "" And DalDatePicker.Value < AlDatePicker.Value Then
            Try
                DownloadData()

                dt = New DataTable()
                ' Removing CR lets CRLF text split on LF alone. A trailing newline leaves a final
                ' empty string, which the row(0) test below drops; an empty history gives one
                ' empty header and no data rows, so both charts are emptied.
                history = history.Replace(vbCr, "")
                rows = history.Split(vbLf)

                ' The first line supplies the column names, and the chart methods look up the
                ' Date, Open, High, Low, Close and Volume columns by name.
                colNames = rows(0).Split(",")
                For Each colName In colNames
                    dt.Columns.Add(colName)
                Next

                Dim i As Integer

                ' Walks from the last line down to index 1, so dt holds the data rows in reverse
                ' file order and skips the header; the moving average depends on this order.
                For i = rows.Length - 1 To 1 Step -1
                    rowValues = rows(i).Split(","c)
                    row = dt.NewRow()
                    ' Each field becomes a string cell, matched to the columns by position.
                    row.ItemArray = rowValues
                    If row(0) <> "" Then
                        dt.Rows.Add(row)
                    End If
                Next

                ' Clearing keeps the same list objects that the curves reference. CreateMMChart
                ' indexes list by row number, so list must be empty before it refills.
                If firstTime Then
                    firstTime = False
                Else
                    splOHLC.Clear()
                    list.Clear()
                    list2.Clear()

                End If

                ' The OHLC chart is drawn before the close and moving-average chart, both from the
                ' same dt.
                CreateChartOHLC(DataOHLCGraph, dt)

                CreateMMChart(DataMMGraph, dt)

            Catch ex As System.Net.WebException
                MessageBox.Show("Data error" + vbNewLine + vbNewLine + ex.ToString(), _
                                         "Mini Instant trade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Else
            ' Shown when no symbol is chosen or the start date is not before the end date.
            MessageBox.Show("First enter the correct data for analysis", _
                                      "Mini Instant trade", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Stored so InstantTrade_Load restores the same three symbols.
        My.Settings.IstantStock1 = InstTradeIndex1.Text
        My.Settings.IstantStock2 = InstTradeIndex2.Text
        My.Settings.IstantStock3 = InstTradeIndex3.Text
        Application.Exit()
    End Sub

    Private Sub AboutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutButton.Click
        ' Opens the About form modally, so this form waits until it closes.
        About.ShowDialog()
    End Sub

    Dim rows As String()
    Dim colNames As String()
    Dim colName As String
    ''' <summary>
    ''' Also the loop variable of CreateChartOHLC's For Each, so that loop overwrites it.
    ''' </summary>
    Dim row As DataRow
    Dim rowValues As String()
    Dim TextFile As StreamWriter

    Private SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The file is chosen first and its StreamWriter created before DownloadData runs, so the file
    ''' is created or overwritten even if the download fails. history is then written as one line,
    ''' raw CSV plus a final newline.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveFileDialog = New SaveFileDialog()

        Try

            SaveFileDialog.Filter = "File Csv (*.csv)|*.csv"

            If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' GetFileInfo(...).FullName hands the writer the absolute path of the chosen file.
                TextFile = New StreamWriter(My.Computer.FileSystem.GetFileInfo(SaveFileDialog.FileName).FullName)
                DownloadData()
                TextFile.WriteLine(history)
                TextFile.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mini Instant trade", MessageBoxButtons.OK)
        End Try
    End Sub


    Private Sub StopStartInstantButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopStartInstantButton.Click
        ' The button's own caption holds the state: "Stop Instant Trading" means the timer is
        ' running, so clicking stops it and shows red.
        If StopStartInstantButton.Text = "Stop Instant Trading" Then
            tradetimer.Stop()
            StopStartInstantButton.Text = "Start Instant Trading"
            StopStartInstantButton.BackColor = Color.FromArgb(192, 0, 0)

        Else
            tradetimer.Start()
            StopStartInstantButton.Text = "Stop Instant Trading"
            StopStartInstantButton.BackColor = Color.FromArgb(0, 192, 0)
        End If
    End Sub


    ''' <summary>
    ''' Scratch values shared by both chart methods while converting each row's Date to an X value.
    ''' </summary>
    Dim dtData As DateTime
    Dim graphData As XDate
    Dim graphX As Double
    Dim Detail As DetailIndex

    ''' <summary>
    ''' Draws one candlestick a day from dt's Date, Open, High, Low and Close columns on a date axis.
    ''' The curve is made on the first call; later calls refill splOHLC, which DownloadButton_Click
    ''' has cleared.
    ''' </summary>
    Private Sub CreateChartOHLC(ByVal zgc As ZedGraphControl, ByVal dt As DataTable)
        ' The pane, the date axis and the candlestick curve are set up once; later calls only add
        ' points to the same splOHLC.
        If splOHLC Is Nothing Then
            myPaneOHLC = zgc.GraphPane
            myPaneOHLC.XAxis.Type = AxisType.Date
            splOHLC = New StockPointList()
            myPaneOHLC.AddJapaneseCandleStick("OHLC", splOHLC)
        End If

        ' One point per dt row, in dt's order. StockPointList.Add takes its values as date, high,
        ' low, open, close and volume, which is why High and Low come before Open.
        For Each row In dt.Rows
            dtData = CDate(row("Date"))
            graphData = New XDate(dtData)
            ' XDate converts to the Double day number that the date axis plots.
            graphX = graphData
            ' Val reads the CSV's decimal point whatever the culture.
            splOHLC.Add(graphX, Val(row("High")), Val(row("Low")), Val(row("Open")), Val(row("Close")), Val(row("Volume")))
        Next

        ' AxisChange recomputes the axis ranges from the new points, and Invalidate makes the
        ' control repaint.
        zgc.AxisChange()
        zgc.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws the daily Close (list) and its moving average over MovAveNumericUpDown.Value days
    ''' (list2), which starts on the first day that has that many closes behind it.
    ''' </summary>
    Private Sub CreateMMChart(ByVal zgc As ZedGraphControl, ByVal dt As DataTable)
        ' Both curves are bound to list and list2 once, and later calls only refill them.
        If myPaneMM Is Nothing Then
            myPaneMM = zgc.GraphPane
            myPaneMM.XAxis.Type = AxisType.Date
            myPaneMM.AddCurve("Close", list, Color.Blue, SymbolType.None)
            myPaneMM.AddCurve("Moving average", list2, Color.Red, SymbolType.None)
        End If

        ' The NumericUpDown's Decimal is converted to Integer here.
        Dim days As Integer = MovAveNumericUpDown.Value
        Dim sum As Double = 0
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            dtData = CDate(dt.Rows(i)("Date"))
            graphData = New XDate(dtData)
            graphX = graphData
            list.Add(graphX, Val(dt.Rows(i)("Close")))
            ' sum is a running window total: it adds today's close, removes the close from days
            ' back, and posts an average once the window is full. With days = 3 and closes 10, 11,
            ' 12, 13: i=2 gives sum 33 and the point 11; i=3 gives 46 - 10 = 36 and the point 12.
            sum += list(i).Y
            If i >= days Then sum -= list(i - days).Y
            If i >= days - 1 Then list2.Add(graphX, sum / days)
        Next

        zgc.AxisChange()
        zgc.Invalidate()
    End Sub

    ''' <summary>
    ''' Each of the three click handlers points the shared Detail form at its own live symbol and
    ''' then shows it.
    ''' </summary>
    Private Sub InsTradeChart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsTradeChart1.Click
        Detail.StockIndex = InstTradeIndex1.Text
        Detail.Show()
    End Sub

    Private Sub InsTradeChart2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsTradeChart2.Click
        Detail.StockIndex = InstTradeIndex2.Text
        Detail.Show()
    End Sub

    Private Sub InsTradeChart3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsTradeChart3.Click
        Detail.StockIndex = InstTradeIndex3.Text
        Detail.Show()
    End Sub
End Class
