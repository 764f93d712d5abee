' Tests connectivity by sending one HTTP request and returning True once any success response
' arrives, or False on any exception. The WebClient subclass below copies its Timeout property
' onto each request it creates.
Imports System.Net

Module MdlCheckInternetConnection
    Public Class WebClientWithTimeout
        Inherits WebClient

        Public Property Timeout As Integer
        Protected Overrides Function GetWebRequest(ByVal address As Uri) As WebRequest
            Dim req = MyBase.GetWebRequest(address)
            req.Timeout = Me.Timeout
            Return req
        End Function
    End Class

    Public Function CheckForInternetConnection() As Boolean
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(ServiceUrl("https://www.google.com")), HttpWebRequest)
            ' Timeout is in milliseconds, so the check can block for up to 50 seconds before it
            ' returns False.
            request.Timeout = 50000

            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Application.DoEvents()
                Return True
            End Using

        Catch ex As WebException
            ' An error status arrives as a WebException that carries a response, which is disposed
            ' here while the result stays False.
            If ex.Response IsNot Nothing Then

                Using response As HttpWebResponse = CType(ex.Response, HttpWebResponse)
                End Using
            End If

            Return False
        Catch ex As Exception

            Return False
        End Try
    End Function

End Module
