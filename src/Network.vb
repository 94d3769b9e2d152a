Imports System.Net
Imports System.Net.NetworkInformation

''' <summary>
''' Erreichbarkeit von Hosts und URLs.
''' </summary>
Public Class Network

    ''' <summary>
    ''' Pingt den Host, bei einer URL deren Host, einen Servernamen so wie er ist. StartTime und
    ''' EndTime liegen um den Ping; eine Ausnahme wird im Ergebnis behalten.
    ''' </summary>
    Public Shared Function PingResult(ByVal hostOrUrl As String, ByVal timeOut As Integer) As SQLPerformanceResult
        Dim result As New SQLPerformanceResult
        Try
            Dim host As String = hostOrUrl
            Dim url As Uri = Nothing
            If Uri.TryCreate(hostOrUrl, UriKind.Absolute, url) AndAlso url.Host <> "" Then host = url.Host

            Using pinger As New Ping
                result.StartTime = Now
                Dim reply As PingReply = pinger.Send(host, timeOut)
                result.EndTime = Now
                result.Success = (reply.Status = IPStatus.Success)
            End Using
        Catch ex As Exception
            result.Exception = ex
            If Not result.EndTime.HasValue Then result.EndTime = Now
        End Try
        Return result
    End Function

    ''' <summary>
    ''' True, wenn eine HTTP-Anfrage an die URL mit einem Erfolgsstatus antwortet und die Antwort
    ''' containsText enthält; ein leerer Text nimmt jede Antwort.
    ''' </summary>
    Public Shared Function IsUrlValid(ByVal url As String, ByVal containsText As String) As Boolean
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            Using response As HttpWebResponse = CType(request.GetResponse, HttpWebResponse)
                If response.StatusCode < 200 OrElse response.StatusCode > 299 Then Return False
                If String.IsNullOrEmpty(containsText) Then Return True
                Using reader As New IO.StreamReader(response.GetResponseStream)
                    Return reader.ReadToEnd.Contains(containsText)
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
