Namespace Utility

    ''' <summary>
    ''' Sends a request with HttpWebRequest and reads the reply as text.
    ''' </summary>
    Public Class Http
        Implements IDisposable

        Public Enum Verb
            [GET]
        End Enum

        Public Class HttpResponse
            ''' <summary>The body of the reply as text.</summary>
            Public Property Html As String
            ''' <summary>Nothing on success, else what went wrong.</summary>
            Public Property [Error] As Exception
        End Class

        ''' <summary>The cookies that responses have set, kept while StoreCookies is True.</summary>
        Private ReadOnly Jar As New Net.CookieContainer

        Public Property KeepAlive As Boolean = True
        ''' <summary>Nothing means no proxy.</summary>
        Public Property Proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Public Property SendCookies As Boolean
        Public Property StoreCookies As Boolean
        ''' <summary>In milliseconds.</summary>
        Public Property TimeOut As Integer = 100000
        Public Property Referer As String

        ''' <summary>
        ''' Never throws: a failed request comes back with Error set.
        ''' </summary>
        ''' <param name="Headers">Extra request headers, or Nothing.</param>
        ''' <param name="Cookies">Extra cookies to send, or Nothing.</param>
        Public Function GetResponse(ByVal Method As Verb, ByVal Url As String, ByVal Headers As Net.WebHeaderCollection, ByVal Cookies As Net.CookieCollection) As HttpResponse
            Dim Result As New HttpResponse
            Try
                Dim Request As Net.HttpWebRequest = DirectCast(Net.WebRequest.Create(Url), Net.HttpWebRequest)
                With Request
                    .Method = Method.ToString()
                    .KeepAlive = Me.KeepAlive
                    .Proxy = Me.Proxy
                    .Timeout = Me.TimeOut
                    .Referer = Me.Referer
                    .CookieContainer = New Net.CookieContainer
                    If Headers IsNot Nothing Then .Headers.Add(Headers)
                    If Me.SendCookies Then .CookieContainer.Add(Me.Jar.GetCookies(.RequestUri))
                    If Cookies IsNot Nothing Then .CookieContainer.Add(.RequestUri, Cookies)
                End With
                Using Response As Net.HttpWebResponse = DirectCast(Request.GetResponse(), Net.HttpWebResponse)
                    If Me.StoreCookies Then Me.Jar.Add(Response.Cookies)
                    Using Reader As New IO.StreamReader(Response.GetResponseStream())
                        Result.Html = Reader.ReadToEnd()
                    End Using
                End Using
            Catch ex As Exception
                Result.Error = ex
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Each request is closed as soon as it is read, so nothing is left to release.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
