' Looks up a game's published system requirements by downloading its page from a requirements
' website and slicing labelled fields out of the raw HTML. Requirement fetches the page through
' getHtml. For the requested Type it checks that the field's label is present, cuts the text up to
' the next field's label with ParseText, and trims it at the first line-break tag. A missing label
' or an exception during parsing yields "Unknown".
Imports System.Net
Imports System.IO

Public Class GameRequirements

    Public Enum Type
        OS
        Processor
        Memory
        HardDrive
        VideoMemory
        VideoCard
        SoundCard
    End Enum

    ''' <summary>
    ''' Returns the text from just after the first sStart up to the first sEnd, using 1-based InStr
    ''' positions. For example, "xS:ab|E" with "S:" and "|E" gives l=2 and R=6, Left keeps "xS:ab",
    ''' and Mid from 4 yields "ab". sEnd is searched from the start of sText, so if it occurs only
    ''' before sStart, everything after sStart is returned. If sStart is absent, the result is
    ''' Nothing.
    ''' </summary>
    Private Shared Function ParseText(ByVal sText As String, ByVal sStart As String, ByVal sEnd As String) As String
        Dim l As Long
        Dim R As Long
        Dim RString As String
        l = InStr(sText, sStart)
        If l Then
            R = InStr(sText, sEnd)
            If R > l Then
                RString = Left(sText, R - 1)
                RString = Mid$(RString, l + Len(sStart))
            Else
                RString = Mid$(sText, l + Len(sStart))
            End If
            ParseText = RString
        End If
    End Function

    ''' <summary>
    ''' Performs a blocking HTTP GET and reads the whole body as a string. The response is closed in
    ''' Finally even if reading fails, but an error from GetResponse itself is thrown before the
    ''' Try.
    ''' </summary>
    Private Shared Function getHtml(ByVal url As String) As String
        Dim request As HttpWebRequest = HttpWebRequest.Create(url)
        request.Method = WebRequestMethods.Http.Get
        Dim result As HttpWebResponse = request.GetResponse
        Try
            Dim reader As New StreamReader(result.GetResponseStream)
            getHtml = reader.ReadToEnd
        Finally
            result.Close()
        End Try
    End Function

    Shared Function Requirement(ByVal GameTitle As String, ByVal ReqType As Type) As String
        Dim str As String
        ' The title is appended to the site root unencoded, and this fetch runs before the Try, so
        ' a failed request reaches the caller rather than producing "Unknown".
        Dim html As String = getHtml("http://www.vgrequirements.info/" & GameTitle)
        Try
            ' Each branch uses the following field's label as its end marker; for example,
            ' "</b><br/>OS: Windows XP<br/>Processor: ..." yields "Windows XP".
            If ReqType = Type.OS Then
                If html.Contains("</b><br/>OS: ") Then
                    str = ParseText(html, "</b><br/>OS: ", "<br/>Processor:")
                    ' Cutting at the first remaining line break also covers the case where the
                    ' next label is missing or comes earlier and ParseText returned the rest of
                    ' the page.
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            ElseIf ReqType = Type.Processor Then
                If html.Contains("<br/>Processor: ") Then
                    str = ParseText(html, "<br/>Processor: ", "<br/>Memory:")
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            ElseIf ReqType = Type.Memory Then
                If html.Contains("<br/>Memory: ") Then
                    str = ParseText(html, "<br/>Memory: ", "<br/>Hard Drive:")
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            ElseIf ReqType = Type.HardDrive Then
                If html.Contains("<br/>Hard Drive: ") Then
                    str = ParseText(html, "<br/>Hard Drive: ", "<br/>Video Memory:")
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            ElseIf ReqType = Type.VideoMemory Then
                If html.Contains("<br/>Video Memory: ") Then
                    str = ParseText(html, "<br/>Video Memory: ", "<br/>Video Card:")
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            ElseIf ReqType = Type.VideoCard Then
                If html.Contains("<br/>Video Card: ") Then
                    str = ParseText(html, "<br/>Video Card: ", "<br/>Sound Card:")
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            ElseIf ReqType = Type.SoundCard Then
                If html.Contains("<br/>Sound Card: ") Then
                    str = ParseText(html, "<br/>Sound Card: ", "<br/>DirectX:")
                    If str.Contains("<br/>") Then
                        str = str.Remove(str.IndexOf("<br/>"))
                    End If
                Else
                    str = "Unknown"
                End If
            End If
        Catch ex As Exception
            str = "Unknown"
        End Try
        Return str
    End Function

End Class
