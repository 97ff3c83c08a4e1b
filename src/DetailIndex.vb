' Shows a price chart image for one stock symbol on a form that is hidden rather than destroyed.
' Assigning StockIndex stores the symbol and loads the one-day chart, and the period buttons
' reload the picture from other chart addresses built from the same symbol. Every load goes
' through DownloadImage, which returns Nothing on failure. Each caller then swaps the new image
' into StockPicture only when one arrived. Closing by the button or the title bar only hides the
' form, so the symbol and picture remain for the next showing.
Imports System.Net
Imports System.IO
Imports System.Windows.Forms

Public Class DetailIndex

    Private _stockIndex As String
    ''' <summary>
    ''' Holds the latest download result. It is Nothing after a failed download, even while
    ''' StockPicture still shows an older chart.
    ''' </summary>
    Private _Image As Image

    Property StockIndex() As String
        Get
            Return _stockIndex
        End Get
        Set(ByVal value As String)
            _stockIndex = value
            ' Setting the symbol immediately fetches the one-day chart, the same request
            ' Button1d_Click makes.
            _Image = DownloadImage("http://ichart.finance.yahoo.com/b?s=" + _stockIndex)
            ' The old picture is disposed only after a new image has arrived, so a failed download
            ' leaves the previous chart showing.
            If _Image IsNot Nothing AndAlso StockPicture.Image IsNot Nothing Then StockPicture.Image.Dispose()
            If _Image IsNot Nothing Then StockPicture.Image = _Image
        End Set
    End Property

    ''' <summary>
    ''' Any failure in connecting, reading or decoding is caught here, reported in a message box and
    ''' turned into a Nothing result, so callers never see an exception from it.
    ''' </summary>
    Private Function DownloadImage(ByVal _URL As String) As Image
        'Initialize Image to return
        Dim _tmpImage As Image = Nothing
        Try
            'Open a connection 
            Dim _HttpWebRequest As HttpWebRequest = DirectCast(WebRequest.Create(_URL), HttpWebRequest)

            _HttpWebRequest.AllowWriteStreamBuffering = True

            _HttpWebRequest.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1)"
            _HttpWebRequest.Referer = "http://www.google.com/"
            ' Timeout is in milliseconds, so the request waits at most ten seconds for a response.
            _HttpWebRequest.Timeout = 10000

            'Request response:
            Using _WebResponse As WebResponse = _HttpWebRequest.GetResponse()

                'Get the stream containing all content returned by requested server
                Dim _DataStream As Stream = _WebResponse.GetResponseStream()

                'Open data stream:
                _tmpImage = Image.FromStream(_DataStream)
            End Using
        Catch _Exception As Exception
            ' Error
            MessageBox.Show("Download data error from Yahoo! Finanza" + vbCrLf + vbCrLf + _
               _Exception.ToString(), "Mini Instant trade", MessageBoxButtons.OK, _
               MessageBoxIcon.Exclamation)

            Return Nothing
        End Try
        Return _tmpImage
    End Function

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Hide()
    End Sub

    Private Sub DetailIndex_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The title bar's close box hides the form too, so that a later chart click shows it again.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Cancelling the close keeps this instance and its loaded chart alive for reuse.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub


    Private Sub Button1d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1d.Click
        _Image = DownloadImage("http://ichart.finance.yahoo.com/b?s=" + _stockIndex)
        If _Image IsNot Nothing AndAlso StockPicture.Image IsNot Nothing Then StockPicture.Image.Dispose()
        If _Image IsNot Nothing Then StockPicture.Image = _Image
    End Sub

    Private Sub Button5d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5d.Click
        _Image = DownloadImage("http://ichart.finance.yahoo.com/w?s=" + _stockIndex)
        If _Image IsNot Nothing AndAlso StockPicture.Image IsNot Nothing Then StockPicture.Image.Dispose()
        If _Image IsNot Nothing Then StockPicture.Image = _Image
    End Sub

    Private Sub Button6m_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6m.Click
        ' The six-month, one-year and five-year charts take the symbol as the last path segment
        ' instead of a query value.
        _Image = DownloadImage("http://chart.finance.yahoo.com/c/6m/" + _stockIndex)
        If _Image IsNot Nothing AndAlso StockPicture.Image IsNot Nothing Then StockPicture.Image.Dispose()
        If _Image IsNot Nothing Then StockPicture.Image = _Image
    End Sub

    Private Sub Button1y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1y.Click
        _Image = DownloadImage("http://chart.finance.yahoo.com/c/1y/" + _stockIndex)
        If _Image IsNot Nothing AndAlso StockPicture.Image IsNot Nothing Then StockPicture.Image.Dispose()
        If _Image IsNot Nothing Then StockPicture.Image = _Image
    End Sub

    Private Sub Button5y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5y.Click
        _Image = DownloadImage("http://chart.finance.yahoo.com/c/5y/" + _stockIndex)
        If _Image IsNot Nothing AndAlso StockPicture.Image IsNot Nothing Then StockPicture.Image.Dispose()
        If _Image IsNot Nothing Then StockPicture.Image = _Image
    End Sub
End Class
