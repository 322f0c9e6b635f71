' Sends a parameter string to a fixed CGI endpoint, as a GET query or a form-encoded POST body,
' and leaves the result in public fields. On success, status gets the HTTP status description and
' dataLine gets the response body. On any exception, dataLine gets the message, status keeps its
' earlier value, and False is returned.
Imports System.IO
Imports System.Net
Imports System.Text

Namespace vbtocscmd
Public Class PostData
	Public status As String
	Public dataLine As String
	Public postCgi As String = "http://tracker.example/cgi-bin/tracker.pl"
	Public e As Object()

	Public Function GetMethod(ByVal parString As String) As Boolean
		Try
			' parString is appended verbatim after '?', so it must already be URL-encoded.
			Dim req As WebRequest = WebRequest.Create(New Uri(postCgi + "?" + parString))
			req.Credentials = CredentialCache.DefaultCredentials
			Using resp As HttpWebResponse = req.GetResponse()
				status = resp.StatusDescription
				Dim dataStream As Stream = resp.GetResponseStream()
				Dim reader As StreamReader = New StreamReader(dataStream)
				dataLine = reader.ReadToEnd()
				reader.Close()
				dataStream.Close()
				resp.Close()
			End Using
			Return True
		Catch e As Exception
			dataLine = e.Message
			Return False
		End Try
	End Function


	Public Function PostMethod(ByVal parString As String) As Boolean
		Try
			Dim req As WebRequest = WebRequest.Create(New Uri(postCgi))
			req.Credentials = CredentialCache.DefaultCredentials
			req.Method = "POST"
			req.ContentType = "application/x-www-form-urlencoded"

			' ASCII encoding turns non-ASCII characters into '?'; ContentLength must equal the
			' bytes written next.
			Dim byteArray As Byte() = Encoding.ASCII.GetBytes(parString)
			req.ContentLength = byteArray.Length

			Using dataStream As Stream = req.GetRequestStream()
				dataStream.Write(byteArray, 0, byteArray.Length)
			End Using

			Using resp As HttpWebResponse = req.GetResponse()
				status = resp.StatusDescription
				Dim respstream As Stream = resp.GetResponseStream()
				Dim reader As StreamReader = New StreamReader(respstream)
				dataLine = reader.ReadToEnd()
				reader.Close()
				respstream.Close()
				resp.Close()
			End Using
			Return True
		Catch e As Exception
			dataLine = e.Message
			Return False
		End Try
	End Function
End Class
End Namespace
