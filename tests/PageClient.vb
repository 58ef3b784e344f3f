Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>Drives the served site as a browser does: keeps the session cookie and the form's fields,
''' and posts the page's buttons as asynchronous postbacks through its ScriptManager.</summary>
Public Class PageClient

    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")

    Private ReadOnly _cookies As New CookieContainer
    Private _url As String
    ''' <summary>The fields the form will post, by name, as the last response left them.</summary>
    Public Fields As New Dictionary(Of String, String)
    ''' <summary>The last response: a page's HTML, or an asynchronous postback's delta.</summary>
    Public Text As String
    ''' <summary>Where the last response sent the browser, or Nothing.</summary>
    Public Location As String

    Public Function [Get](ByVal path As String) As String
        _url = Site & path
        Send("GET", Nothing, False)
        Fields = ReadFields(Text)
        Return Text
    End Function

    Public Sub SignIn(ByVal userCode As String)
        _url = Site & "/Login.aspx"
        Send("POST", "UserCode=" & userCode, False)
    End Sub

    ''' <summary>Posts the control named target as the page's script does; an image button sends NAME.x and NAME.y.</summary>
    Public Function PostBack(ByVal target As String, Optional ByVal image As Boolean = False) As String
        Dim body As New StringBuilder("DamageAspx_ScriptManager=" & Uri.EscapeDataString("DamageAspx_UpdatePanel|" & target) & "&__ASYNCPOST=true")
        Dim posted As New Dictionary(Of String, String)(Fields)
        posted("__EVENTTARGET") = ""
        posted("__EVENTARGUMENT") = ""
        If image Then
            posted(target & ".x") = "5"
            posted(target & ".y") = "5"
        Else
            posted(target) = ""
        End If
        For Each field As KeyValuePair(Of String, String) In posted
            body.Append("&" & Uri.EscapeDataString(field.Key) & "=" & Uri.EscapeDataString(field.Value))
        Next
        Send("POST", body.ToString(), True)
        ReadDelta()
        Return Text
    End Function

    Private Sub Send(ByVal method As String, ByVal body As String, ByVal async As Boolean)
        Dim request As HttpWebRequest = CType(WebRequest.Create(_url), HttpWebRequest)
        request.Method = method
        request.CookieContainer = _cookies
        request.AllowAutoRedirect = False
        If async Then request.Headers("X-MicrosoftAjax") = "Delta=true"
        If body IsNot Nothing Then
            request.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            request.GetRequestStream().Write(bytes, 0, bytes.Length)
        End If
        Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse), reader As New StreamReader(response.GetResponseStream())
            Location = response.Headers("Location")
            Text = reader.ReadToEnd()
        End Using
    End Sub

    ''' <summary>Reads a delta (length|type|id|content|, repeated): the panel's new fields, the new hidden
    ''' fields, and a pageRedirect's address.</summary>
    Private Sub ReadDelta()
        Dim position As Integer = 0
        While position < Text.Length
            Dim parts As String() = Text.Substring(position).Split(New Char() {"|"c}, 4)
            Dim length As Integer = CInt(parts(0))
            Dim content As String = parts(3).Substring(0, length)
            position += parts(0).Length + parts(1).Length + parts(2).Length + 3 + length + 1
            Select Case parts(1)
                Case "updatePanel" : Fields = ReadFields(content)
                Case "hiddenField" : Fields(parts(2)) = content
                Case "pageRedirect" : Location = WebUtility.UrlDecode(content)
            End Select
        End While
    End Sub

    ''' <summary>The inputs a browser posts from this markup: not disabled, checkboxes only when checked, no buttons.</summary>
    Private Shared Function ReadFields(ByVal html As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input\s[^>]*>", RegexOptions.IgnoreCase)
            Dim name As String = Attribute(input.Value, "name")
            Dim type As String = If(Attribute(input.Value, "type"), "text").ToLowerInvariant()
            If name Is Nothing OrElse input.Value.Contains("disabled=") OrElse type = "image" OrElse type = "submit" Then Continue For
            If type = "checkbox" AndAlso Not input.Value.Contains("checked=") Then Continue For
            fields(name) = If(Attribute(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each area As Match In Regex.Matches(html, "<textarea\s[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value.TrimStart(ControlChars.Cr, ControlChars.Lf))
        Next
        Return fields
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The posted name of a field or button of the entry row (the list's footer, whose number grows with the list).</summary>
    Public Function EntryRow(ByVal name As String) As String
        Dim medicine As String = Fields.Keys.First(Function(key) key.StartsWith("Rptr_DamageList$") AndAlso key.EndsWith("$txt_MedList"))
        Return medicine.Substring(0, medicine.Length - "txt_MedList".Length) & name
    End Function

    ''' <summary>The name of the button in the table row that shows text, e.g. a history row's ListingEdit.</summary>
    Public Function ButtonInRow(ByVal text As String, ByVal button As String) As String
        For Each row As String In Me.Text.Split(New String() {"<tr>"}, StringSplitOptions.None)
            If row.Contains(text) Then Return Regex.Match(row, "name=""([^""]*\$" & button & ")""").Groups(1).Value
        Next
        Throw New AssertionException("no row shows " & text)
    End Function

End Class
