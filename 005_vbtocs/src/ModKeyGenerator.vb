Imports System.Security.Cryptography
Imports System.Globalization

Module ModKeyGenerator
    Public code As Integer = 481
    Public oldCode As Integer = 888
    Dim maxNameLen As Integer = 0
    Dim charsDict As New Dictionary(Of String, Integer)
    Dim ascDict As New Dictionary(Of Integer, Integer)
    Private ReadOnly rng As RandomNumberGenerator = RandomNumberGenerator.Create()

    Private Function RandomIndex(ByVal count As Integer) As Integer
        Dim buf(3) As Byte
        Dim limit As UInteger = (UInteger.MaxValue \ CUInt(count)) * CUInt(count)
        Dim v As UInteger
        Do
            SyncLock rng
                rng.GetBytes(buf)
            End SyncLock
            v = BitConverter.ToUInt32(buf, 0)
        Loop While v >= limit
        Return CInt(v Mod CUInt(count))
    End Function

    Function CurrentDate() As String
        Return Right("0" + Now.Month.ToString(), 2) + Right("0" + Now.Day.ToString(), 2) + Right(Now.Year.ToString(), 2)
    End Function

    Private Sub PopulateCharsDict()
        If charsDict.Count > 0 Then Return

        For i As Integer = LBound(chars) To UBound(chars)
            Dim c As String = chars(i)

            If Not charsDict.ContainsKey(c) Then
                charsDict.Add(c, i)
            End If

            If Not ascDict.ContainsKey(Asc(c)) Then
                ascDict.Add(Asc(c), i)
            End If
        Next
    End Sub

    Private Function FormatKey(ByVal key As String) As String
        Dim s As String = Mid(key, 1, 5) + "-" + Mid(key, 6, 5) + "-" + Mid(key, 11, 5) + "-" + Mid(key, 16, 5) + "-" + Mid(key, 21, 5)
        Return s
    End Function

    Private Function IndexOfChar(ByVal c As Char) As Integer
        Return charsDict(c.ToString())
    End Function

    Public chars() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"} 'при изменении набора из exe'ника пропадают все ключи.
    Public Function GenerateChar() As String
        Dim i As Integer = RandomIndex(35)
        Return chars(i)
    End Function
    Public Function CheckKey(ByVal key As String, Optional ByVal checkOldCode As Boolean = False) As Boolean
        Dim keyCode As Long = GetCode(key)

        If keyCode = code Then Return True
        If checkOldCode AndAlso keyCode = oldCode Then Return True

        Return False
    End Function

    Public Function CheckKey(ByVal key As String, ByRef style As String, ByRef type As String, ByRef dtStr As String) As Boolean
        key = key.Trim.ToUpper
        key = Replace(key, "-", "")
        If key.Length = 25 Then
            If Left(key, 1) = "P" Then
                type = Mid(key, 4, 1)
                dtStr = Mid(key, 7, 1) + Mid(key, 10, 1) + Mid(key, 14, 1) + Mid(key, 19, 1) + Mid(key, 22, 1) + Mid(key, 24, 1)
                Dim dt As Date
                Dim resdt As Boolean = False
                Try
                    dt = Date.ParseExact(dtStr, "mmddyy", System.Globalization.CultureInfo.InvariantCulture)
                    resdt = True
                Catch ex As Exception
                End Try
                If Not resdt OrElse (type <> "R" AndAlso type <> "U" AndAlso type <> "S") Then
                    style = "Old"
                    type = ""
                    dtStr = ""
                    If CheckKey(key, True) Then Return True
                Else
                    style = "New"
                    If CheckKey(key) Then Return True
                End If
            End If

        End If
        Return False

    End Function

    Public Function GetCode(ByVal key As String) As Integer
        Dim s As String = Replace(key, "-", "")
        s = Replace(s, " ", "")
        Dim sum As Long = 0, c As Char
        For i As Integer = 0 To s.Length - 1
            c = s(i)
            sum += Asc(c)
            If sum > 1000 Then sum -= 1000
        Next

        Return sum
    End Function

End Module
