Imports System.Web
Imports System.Net
Imports System.IO

''' <summary>
''' Sends HTTP requests to the address in _baseUrl, appending the caller's string as the query.
''' SendPost also writes that same string as an ASCII form-encoded body. Each send stores the status
''' description and body in the public fields and returns True. On any exception it puts the
''' exception message in ResponseBody and returns False, leaving StatusText from the previous call.
''' </summary>
Public NotInheritable Class HttpRequestSender
    Public StatusText As String
    Public ResponseBody As String
    ''' <summary>
    ''' Public, so callers can point the sender elsewhere before calling SendGet or SendPost.
    ''' </summary>
    Public _baseUrl As String = "http://www.reports.example:8072/ajaxprocessreport.aspx"
    Public _parameters() As Object
    Public Sub New()

    End Sub


    Public Function SendGet(ByVal queryString As String) As Boolean
        Try
            ' The query is concatenated without encoding, so the caller must pass it already
            ' encoded. A malformed result throws UriFormatException, which is caught and returns
            ' False.
            Dim url As New Uri(_baseUrl & "?" & queryString)
            Dim request As WebRequest = HttpWebRequest.Create(url)
            ' Sends the credentials of the current security context, which is needed when the
            ' server uses integrated authentication.
            request.Credentials = CredentialCache.DefaultCredentials
            ' GetResponse throws WebException for error status codes, so those responses end up as
            ' an exception message rather than a body.
            Using response As HttpWebResponse = CType(request.GetResponse, HttpWebResponse)
                StatusText = response.StatusDescription
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                ResponseBody = reader.ReadToEnd
                reader.Close()
                dataStream.Close()
                response.Close()
            End Using
            Return True
        Catch ex As Exception
            ResponseBody = ex.Message
            Return False
        End Try
    End Function

    Public Function SendPost(ByVal postStr As String) As Boolean
        Try
            Dim url As New Uri(_baseUrl & "?" & postStr)
            Dim request As WebRequest = WebRequest.Create(url)
            request.Credentials = CredentialCache.DefaultCredentials
            ' Specify the method.
            request.Method = "POST"
            ' Set the content type to the correct value.
            request.ContentType = "application/x-www-form-urlencoded"
            ' Encode the posted data.
            Dim postByteArray As Object = System.Text.Encoding.ASCII.GetBytes(postStr)
            ' ContentLength must be set before GetRequestStream. ASCII encoding gives one byte per
            ' character, with non-ASCII characters replaced by '?'.
            request.ContentLength = postByteArray.Length
            ' Write the data out.
            Using dataStream As Stream = request.GetRequestStream()
                ' The body must be fully written before GetResponse, which sends the request and
                ' waits for the reply.
                dataStream.Write(postByteArray, 0, postByteArray.Length)
                dataStream.Close()
            End Using
            ' Get the response.
            Using response As HttpWebResponse = CType(request.GetResponse, HttpWebResponse)
                ' Normally when cross posting, you'd want to check the status before proceeding with the HTML display.
                StatusText = response.StatusDescription
                ' Display the contents of the page.
                Dim resStream As Stream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(resStream)
                ResponseBody = reader.ReadToEnd
                reader.Close()
                resStream.Close()
                response.Close()
            End Using
            Return True
        Catch ex As Exception
            ' As in SendGet, ResponseBody holds the error text and StatusText keeps its earlier
            ' value.
            ResponseBody = ex.Message
            Return False
        End Try
    End Function
End Class
