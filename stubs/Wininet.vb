' Stand-in for wininet.dll InternetCheckConnection, which does not exist here: it really tries the
' address with a short timeout and answers 1 when it responds, 0 otherwise.
Public Module Wininet
    Public Function InternetCheckConnection(url As String, flags As Integer, reserved As Integer) As Integer
        Try
            Dim request = System.Net.WebRequest.Create(url)
            request.Timeout = 3000
            request.GetResponse().Close()
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
