Imports System.IO
Imports System.Reflection
Imports ZedGraph
Imports Timer = System.Windows.Forms.Timer

''' <summary>
''' The main window's jobs, each through the form's own buttons, with prices from the stand-in.
''' </summary>
Public Class InstantTradeTests

    ''' <summary>
    ''' Colours are compared through ToArgb everywhere in these tests, so only the channel values
    ''' count; a Color built with FromArgb and a named colour with the same channels would not be
    ''' equal as Color values.
    ''' </summary>
    Private Shared ReadOnly Red As Color = Color.FromArgb(192, 0, 0)

    Private Shared Function TradeTimer(ByVal f As InstantTrade) As Timer
        ' The timer is read by reflection from a non-public instance property named "tradetimer".
        ' If that property is renamed, GetProperty returns Nothing and the call throws, so the
        ' test fails instead of checking another timer.
        Return CType(GetType(InstantTrade).GetProperty("tradetimer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Timer)
    End Function

    ''' <summary>Runs the program as its start does and hands its main window to check before closing it.</summary>
    Private Shared Sub RunProgram(ByVal check As Action(Of InstantTrade))
        ' The poll timer ticks on this thread's message loop, which only exists once
        ' Application.Run below has started. Run does not return while the program is open, so the
        ' poll timer is the only way to reach the main window.
        Dim poll As New Timer With {.Interval = 200}
        AddHandler poll.Tick, Sub()
                                  Dim main = Application.OpenForms.OfType(Of InstantTrade)().FirstOrDefault()
                                  If main IsNot Nothing Then
                                      ' The timer is stopped before check runs, so a check that
                                      ' pumps messages or closes the window cannot be entered a
                                      ' second time by a later tick.
                                      poll.Stop()
                                      check(main)
                                  End If
                              End Sub
        poll.Start()
        ' This starts the program's own application framework with no arguments, so the startup
        ' form and the shutdown events run as in a real start.
        Global.elnetro.InstantTrade.My.MyProject.Application.Run({})
    End Sub

    <Fact>
    Sub StartShowsSymbolsSixMonthsAndRunsTimer()
        ' Results are copied out inside the check and asserted only after Ui.Run returns. A failed
        ' assertion therefore surfaces on the test thread, not from inside the program's message
        ' loop.
        Dim symbols As String() = Nothing, watched As String() = Nothing, titles As String() = Nothing
        Dim range As Date() = Nothing, running As Boolean
        Ui.Run(Sub()
                   ' Settings are cleared first, so the lists and boxes show their defaults and
                   ' not what an earlier test saved.
                   ForgetSettings()
                   RunProgram(Sub(f)
                                  symbols = f.TitoloComboBox.Items.Cast(Of String)().ToArray()
                                  watched = {f.InstTradeIndex1.Text, f.InstTradeIndex2.Text, f.InstTradeIndex3.Text}
                                  range = {f.DalDatePicker.Value.Date, f.AlDatePicker.Value.Date}
                                  titles = {f.DataOHLCGraph.GraphPane.Title.Text, f.DataMMGraph.GraphPane.Title.Text}
                                  ' The timer must already be enabled when the main window first
                                  ' appears, with no button pressed.
                                  running = TradeTimer(f).Enabled
                                  f.Close()
                              End Sub)
               End Sub)
        ' The order matches the comma-separated StockIndexList default that the settings tests
        ' below expect, item for item.
        Assert.Equal({"FTSEMIB.MI", "^DJI", "^NDX", "^N225", "000001.SS", "^BVSP", "ITLMS.MI", "MSFT", "^GDAXI", "^FCHI"}, symbols)
        Assert.Equal({"FTSEMIB.MI", "^IXIC", "^N225"}, watched)
        ' Only the dates are compared, because the pickers' values may carry a time of day.
        Assert.Equal({Date.Today.AddMonths(-6), Date.Today}, range)
        Assert.Equal({"Stock graph", "Stock graph"}, titles)
        Assert.True(running)
    End Sub

    ''' <summary>
    ''' Deletes the saved settings, so that all hold their defaults again, and has this thread's
    ''' My.Application save them at shutdown, as the program's one thread does.
    ''' </summary>
    Private Shared Sub ForgetSettings()
        ' Mono keeps them in LocalApplicationData/company/assembly_StrongName_hash/user.config.
        For Each company In Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
            ' Only folders named after the test assembly are removed, recursively, so other
            ' programs' settings under the same company folders are left alone.
            For Each saved In Directory.GetDirectories(company, "InstantTrade.Tests_*")
                Directory.Delete(saved, True)
            Next
        Next
        ' addedHandler is static, so once it is set, later accesses to My.Settings would not
        ' attach the save to a new thread's My.Application. Clearing it makes the next access
        ' attach the shutdown save on the thread that runs the program.
        GetType(Global.elnetro.InstantTrade.My.MySettings).GetField("addedHandler", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, False)
        ' Reload drops the values held in memory and reads them again from the now deleted files,
        ' which yields the defaults.
        Global.elnetro.InstantTrade.My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Runs the program from no saved settings, lets finish end it, and returns the watched symbols and
    ''' the symbol list that the next start reads.
    ''' </summary>
    Private Shared Function SettingsAfterRun(ByVal finish As Action(Of InstantTrade)) As String()
        Dim saved As String() = Nothing
        Ui.Run(Sub()
                   Try
                       ' Settings are cleared before the run, so it starts from defaults. They are
                       ' cleared again in Finally, so no saved value leaks into later tests even
                       ' when the run throws.
                       ForgetSettings()
                       RunProgram(finish)
                       With Global.elnetro.InstantTrade.My.Settings
                           ' Reload rereads what shutdown wrote to disk, so the result is what the
                           ' next start would see rather than values still held in memory.
                           .Reload()
                           saved = {.IstantStock1, .IstantStock2, .IstantStock3, .StockIndexList}
                       End With
                   Finally
                       ForgetSettings()
                   End Try
               End Sub)
        Return saved
    End Function

    <Fact>
    Sub ExitKeepsWatchedSymbolsAndSymbolList()
        ' Only the first watched symbol is edited, so the other two and the list are expected to
        ' keep their defaults.
        Assert.Equal({"MSFT", "^IXIC", "^N225", "FTSEMIB.MI,^DJI,^NDX,^N225,000001.SS,^BVSP,ITLMS.MI,MSFT,^GDAXI,^FCHI"},
                     SettingsAfterRun(Sub(f)
                                          f.InstTradeIndex1.Text = "MSFT"
                                          f.ExitButton.PerformClick()
                                      End Sub))
    End Sub

    <Fact>
    Sub CloseBoxKeepsDefaultSettings()
        ' Nothing is edited before the close box, so the expected values are exactly the defaults.
        Assert.Equal({"FTSEMIB.MI", "^IXIC", "^N225", "FTSEMIB.MI,^DJI,^NDX,^N225,000001.SS,^BVSP,ITLMS.MI,MSFT,^GDAXI,^FCHI"},
                     SettingsAfterRun(Sub(f) f.Close()))
    End Sub

    <Fact>
    Sub AboutShowsTitleVersionCopyrightAndOkClosesIt()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       Dim info = ""
                       ' The handler runs from WithDialog's poll timer inside the dialog's modal
                       ' loop. Pressing OK there ends that loop, and PerformClick on AboutButton
                       ' then returns.
                       Dim about = Ui.WithDialog(Sub() f.AboutButton.PerformClick(),
                                                 Sub(d)
                                                     info = CType(d, About).InfoLabel.Text
                                                     CType(d, About).OKButton.PerformClick()
                                                 End Sub)
                       Assert.IsType(Of About)(about)
                       Assert.False(about.Visible)
                       ' The expected text is the three My.Application.Info values joined with
                       ' vbNewLine, in the order About_Load builds them.
                       Assert.Equal("Mini instant Trading" & vbNewLine & "Version 1.0.0.0" & vbNewLine & "©2011 Paolo Verdi", info)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub StopStartInstantTradingTogglesTimerTextAndColour()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       ' The first click stops the timer and turns the button red with a "Start"
                       ' caption. The second click restores the running state in green.
                       f.StopStartInstantButton.PerformClick()
                       Assert.False(TradeTimer(f).Enabled)
                       Assert.Equal("Start Instant Trading", f.StopStartInstantButton.Text)
                       Assert.Equal(Red.ToArgb(), f.StopStartInstantButton.BackColor.ToArgb())
                       f.StopStartInstantButton.PerformClick()
                       Assert.True(TradeTimer(f).Enabled)
                       Assert.Equal("Stop Instant Trading", f.StopStartInstantButton.Text)
                       Assert.Equal(Color.FromArgb(0, 192, 0).ToArgb(), f.StopStartInstantButton.BackColor.ToArgb())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub DownloadWithoutSymbolWarnsAndDrawsNothing()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       ' With an empty symbol the warning box must appear, and the graphs must
                       ' receive no curves at all.
                       f.TitoloComboBox.Text = ""
                       Dim warning = Ui.WithDialog(Sub() f.DownloadButton.PerformClick(), Sub(d) d.Close())
                       ' MessageText reads a private field of Mono's message box, so this check
                       ' only holds on Mono.
                       Assert.Equal("First enter the correct data for analysis", Ui.MessageText(warning))
                       Assert.Empty(f.DataOHLCGraph.GraphPane.CurveList)
                       Assert.Empty(f.DataMMGraph.GraphPane.CurveList)
                   End Using
               End Sub)
    End Sub

    ''' <summary>Picks a symbol and range and downloads, as a user does.</summary>
    Private Shared Sub Download(ByVal f As InstantTrade, ByVal symbol As String, ByVal fromDay As Date, ByVal toDay As Date)
        ' The symbol is typed into the combo's Text rather than picked from its items, so symbols
        ' outside the list work too.
        f.TitoloComboBox.Text = symbol
        f.DalDatePicker.Value = fromDay
        f.AlDatePicker.Value = toDay
        ' NoDialog fails the test if any message box opens, such as a download error.
        Ui.NoDialog(Sub() f.DownloadButton.PerformClick())
    End Sub

    <Fact>
    Sub HistoryDrawsCandlesAndMovingAverageOfTheNewPeriodOnly()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       ' March 2024 holds 21 weekdays from the 1st to the 29th.
                       Download(f, "^DJI", New Date(2024, 3, 1), New Date(2024, 3, 29))
                       ' Single requires exactly one curve, so a download replaces the earlier
                       ' curves instead of adding to them.
                       Dim candles = f.DataOHLCGraph.GraphPane.CurveList.Single()
                       Assert.IsType(Of JapaneseCandleStickItem)(candles)
                       Assert.Equal(AxisType.Date, f.DataOHLCGraph.GraphPane.XAxis.Type)
                       ' March 2024 starts on a Friday: 1 day plus four full weeks of five days
                       ' gives 21. The quote server serves every weekday, holidays included.
                       Assert.Equal(21, candles.Points.Count)
                       ' Point 0 is the oldest day and point 20 the newest. The server's CSV is
                       ' newest first, so the program's points come in reverse order.
                       Assert.Equal(New XDate(2024, 3, 1).XLDate, candles.Points(0).X)
                       Assert.Equal(New XDate(2024, 3, 29).XLDate, candles.Points(20).X)
                       Dim closes = f.DataMMGraph.GraphPane.CurveList(0).Points
                       Dim average = f.DataMMGraph.GraphPane.CurveList(1).Points
                       Assert.Equal(2, f.DataMMGraph.GraphPane.CurveList.Count)
                       ' The close curve and the candles come from the same rows, so their last
                       ' closes agree.
                       Assert.Equal(CType(candles.Points(20), StockPt).Close, closes(20).Y)
                       ' Five days by default: the average starts on the fifth day.
                       Assert.Equal(17, average.Count)
                       Assert.Equal(closes(4).X, average(0).X)
                       ' The last average point covers closes 16 to 20, the final five days. The
                       ' two values are compared to six decimal places.
                       Assert.Equal(Enumerable.Range(16, 5).Average(Function(i) closes(i).Y), average(16).Y, 6)

                       ' April 2024 starts on a Monday, so April 1 to 12 holds two weeks, 10
                       ' weekdays. The average then has 10 − 5 + 1 = 6 points.
                       Download(f, "^DJI", New Date(2024, 4, 1), New Date(2024, 4, 12))
                       Assert.Equal(10, f.DataOHLCGraph.GraphPane.CurveList.Single().Points.Count)
                       Assert.Equal(New XDate(2024, 4, 1).XLDate, f.DataOHLCGraph.GraphPane.CurveList(0).Points(0).X)
                       Assert.Equal(2, f.DataMMGraph.GraphPane.CurveList.Count)
                       Assert.Equal(10, f.DataMMGraph.GraphPane.CurveList(0).Points.Count)
                       Assert.Equal(6, f.DataMMGraph.GraphPane.CurveList(1).Points.Count)

                       ' A weekend has no rows: the graphs are left empty.
                       Download(f, "^DJI", New Date(2024, 4, 6), New Date(2024, 4, 7))
                       ' April 6 and 7, 2024 are a Saturday and a Sunday, so no rows match. Curve
                       ' 0 remains, with no points.
                       Assert.Equal(0, f.DataOHLCGraph.GraphPane.CurveList(0).Points.Count)
                       Assert.Equal(0, f.DataMMGraph.GraphPane.CurveList(0).Points.Count)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub SaveWritesTheCsvOfSymbolAndRange()
        ' A fresh GUID name keeps runs from colliding, and the file is deleted once it has been
        ' read.
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       f.TitoloComboBox.Text = "^DJI"
                       f.DalDatePicker.Value = New Date(2024, 3, 1)
                       f.AlDatePicker.Value = New Date(2024, 3, 29)
                       ' Mono's save dialog: type the name in its file name box and press Save.
                       Ui.WithDialog(Sub() f.SaveButton.PerformClick(),
                                     Sub(d)
                                         ' In Mono's save dialog the file name box is the only
                                         ' ComboBox with the DropDown style. Single throws if the
                                         ' dialog's layout differs.
                                         d.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                         d.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
                                     End Sub)
                   End Using
               End Sub)
        ' Blank lines are dropped, so a trailing newline does not count as a row.
        Dim lines = IO.File.ReadAllLines(file).Where(Function(l) l <> "").ToArray()
        IO.File.Delete(file)
        Assert.Equal("Date,Open,High,Low,Close,Volume,Adj Close", lines(0))
        ' 22 lines are one header plus the 21 weekdays of March 2024.
        Assert.Equal(22, lines.Length)
        ' Rows run newest first, as the quote server writes them.
        Assert.StartsWith("2024-03-29,", lines(1))
        Assert.StartsWith("2024-03-01,", lines(21))
    End Sub

    ''' <summary>Checks one watched symbol's boxes after a tick: filled, and coloured by the change's sign.</summary>
    Private Shared Sub AssertQuote(ByVal value As TextBox, ByVal change As TextBox, ByVal percent As TextBox, ByVal chart As PictureBox)
        ' The text is parsed with the invariant culture, matching the dot-decimal "0.00" format of
        ' the server's quote.
        Assert.True(Double.Parse(value.Text, Globalization.CultureInfo.InvariantCulture) > 0)
        ' Only a negative change expects red; zero counts as a rise and expects ForestGreen.
        Dim expected = If(Double.Parse(change.Text, Globalization.CultureInfo.InvariantCulture) < 0, Red, Color.ForestGreen)
        Assert.Equal(expected.ToArgb(), change.ForeColor.ToArgb())
        Assert.Equal(expected.ToArgb(), percent.ForeColor.ToArgb())
        Assert.EndsWith("%", percent.Text)
        ' 190 by 95 is the size the server draws for its /t thumbnail path, so the image is shown
        ' at the size it arrives.
        Assert.Equal(New Size(190, 95), chart.Image.Size)
    End Sub

    <Fact>
    Sub TimerTickFillsTheThreeWatchedSymbols()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       Dim waited = Stopwatch.StartNew()
                       ' The third chart is the last one filled, so the loop waits for it.
                       ' DoEvents lets the timer ticks run on this thread. The 30-second cap stays
                       ' under Ui.Run's one-minute limit, so a failure shows as an assertion
                       ' rather than a timeout.
                       Do While f.InsTradeChart3.Image Is Nothing And waited.Elapsed.TotalSeconds < 30
                           Application.DoEvents()
                           Threading.Thread.Sleep(50)
                       Loop
                       AssertQuote(f.InsTradeValue1, f.InsTradeVar1, f.InsTradeVarP1, f.InsTradeChart1)
                       AssertQuote(f.InsTradeValue2, f.InsTradeVar2, f.InsTradeVarP2, f.InsTradeChart2)
                       AssertQuote(f.InsTradeValue3, f.InsTradeVar3, f.InsTradeVarP3, f.InsTradeChart3)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub TickWithoutQuoteShowsErrorAndStops()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       ' For an empty symbol the server returns results with no quote element,
                       ' which makes the second symbol fail.
                       f.InstTradeIndex2.Text = ""
                       ' Ticks that come while the message is open, as the timer's do on Windows, add no second message.
                       TradeTimer(f).Interval = 50
                       Dim messages = 0
                       ' The tick handler is invoked directly, so the test does not wait for the
                       ' timer's first tick; the method name must match exactly.
                       Dim tick = GetType(InstantTrade).GetMethod("tradetimer_Tick", BindingFlags.NonPublic Or BindingFlags.Instance)
                       Dim message = Ui.WithDialog(Sub() tick.Invoke(f, {Nothing, EventArgs.Empty}),
                                                   Sub(d)
                                                       ' The timer is stopped before the boxes close, so no
                                                       ' new tick opens another after them.
                                                       TradeTimer(f).Stop()
                                                       Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToArray()
                                                       ' Every modal form open at this moment is counted,
                                                       ' so a second message opened by a later tick would
                                                       ' make this 2.
                                                       messages = open.Length
                                                       ' Innermost first, so that each message's loop ends in turn.
                                                       For Each box In open.Reverse()
                                                           box.Close()
                                                       Next
                                                   End Sub)
                       Assert.StartsWith("Download instant data error", Ui.MessageText(message))
                       Assert.Equal(1, messages)
                       ' The first symbol is filled and the second shows "0", while the third gets
                       ' no image. The tick does not reach the third symbol after the failure.
                       Assert.NotEqual("0", f.InsTradeValue1.Text)
                       Assert.Equal("0", f.InsTradeValue2.Text)
                       Assert.Null(f.InsTradeChart3.Image)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub ThumbnailClickOpensDetailWithPeriodChartsCloseHides()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       ' PictureBox has no PerformClick, so Ui.Click invokes OnClick through
                       ' reflection.
                       Ui.NoDialog(Sub() Ui.Click(f.InsTradeChart1))
                       Dim detail = Application.OpenForms.OfType(Of DetailIndex)().Single()
                       Assert.True(detail.Visible)
                       Assert.Equal("FTSEMIB.MI", detail.StockIndex)
                       ' 512 by 288 is the size of the server's one-day chart on /b.
                       Dim oneDay = detail.StockPicture.Image
                       Assert.Equal(New Size(512, 288), oneDay.Size)
                       Ui.NoDialog(Sub() detail.Button5y.PerformClick())
                       ' The 5y button loads a new image in place of the one-day chart.
                       Assert.NotSame(oneDay, detail.StockPicture.Image)
                       detail.CloseButton.PerformClick()
                       ' The close button hides the form without disposing it, so the next
                       ' thumbnail click reuses this same detail instance.
                       Assert.False(detail.Visible)
                       Ui.NoDialog(Sub() Ui.Click(f.InsTradeChart2))
                       Assert.True(detail.Visible)
                       Assert.Equal("^IXIC", detail.StockIndex)
                       ' The title bar's close box, as Close, hides it as well.
                       detail.Close()
                       Assert.False(detail.Visible)
                       Ui.NoDialog(Sub() Ui.Click(f.InsTradeChart3))
                       Assert.True(detail.Visible)
                   End Using
               End Sub)
    End Sub

    ''' <summary>A proxy on a free port that answers every request with text that is no image.</summary>
    Private Shared Function TextProxy() As Net.WebProxy
        ' Port 0 lets the system pick a free port, which is read back when the proxy URL is built.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Threading.Thread(Sub()
                                               Do
                                                   Using client = listener.AcceptTcpClient()
                                                       Dim reader As New StreamReader(client.GetStream(), Text.Encoding.ASCII)
                                                       ' Request headers are read up to the blank line and
                                                       ' discarded, since every request gets the same
                                                       ' answer.
                                                       Do While reader.ReadLine() <> ""
                                                       Loop
                                                       ' The Content-Length of 8 is the length of "no
                                                       ' image". Connection: close tells the client not to
                                                       ' reuse the socket.
                                                       Dim answer = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 8" & vbCrLf & _
                                                           "Connection: close" & vbCrLf & vbCrLf & "no image")
                                                       client.GetStream().Write(answer, 0, answer.Length)
                                                   End Using
                                               Loop
                                           End Sub)
        ' The thread is a background thread, so its endless accept loop does not keep the test
        ' process alive.
        server.IsBackground = True
        server.Start()
        Return New Net.WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
    End Function

    <Fact>
    Sub FailedDownloadsWarnAndKeepImageOrLeaveGraphEmpty()
        Ui.Run(Sub()
                   Using f As New InstantTrade()
                       f.Show()
                       Ui.NoDialog(Sub() Ui.Click(f.InsTradeChart1))
                       Dim detail = Application.OpenForms.OfType(Of DetailIndex)().Single()
                       Dim shown = detail.StockPicture.Image
                       ' The previous default proxy is kept and restored in Finally, so later
                       ' tests reach the quote server again.
                       Dim proxy = Net.WebRequest.DefaultWebProxy
                       Net.WebRequest.DefaultWebProxy = TextProxy()
                       Try
                           ' Each failed chart frees its connection: more fail than the two that one server gets.
                           For Each period In {detail.Button1y, detail.Button5y, detail.Button6m}
                               Dim imageError = Ui.WithDialog(Sub() period.PerformClick(), Sub(d) d.Close())
                               Assert.StartsWith("Download data error", Ui.MessageText(imageError))
                               ' A failed period download must leave the earlier image in place.
                               Assert.Same(shown, detail.StockPicture.Image)
                           Next
                           ' Nothing listens on port 1, so every download fails.
                           Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
                           f.TitoloComboBox.Text = "^DJI"
                           Dim historyError = Ui.WithDialog(Sub() f.DownloadButton.PerformClick(), Sub(d) d.Close())
                           Assert.StartsWith("Download data error", Ui.MessageText(historyError))
                           ' After a failed history download the graph keeps one curve, with no
                           ' points.
                           Assert.Equal(0, f.DataOHLCGraph.GraphPane.CurveList.Single().Points.Count)
                       Finally
                           Net.WebRequest.DefaultWebProxy = proxy
                       End Try
                   End Using
               End Sub)
    End Sub
End Class
