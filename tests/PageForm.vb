Imports System.Collections.Generic
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Threading.Tasks

''' <summary>
''' The Delivery Entry page as a browser without script sees it: its HTML, and the fields of its form
''' (the still-birth and IUD lists too, which start disabled).
''' </summary>
Public Class PageForm
    Private Shared ReadOnly Client As New HttpClient()
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("DELIVERY_URL"), "http://127.0.0.1:8180")

    Public Property Url As String
    Public Property Html As String
    Public ReadOnly Property Fields As New Dictionary(Of String, String)

    Public Shared Function PageUrl(ipNo As String, ptNo As String) As String
        Return BaseUrl & "/NS/DeliveryEntry.aspx?IpNo=" & ipNo & "&Pt_No=" & ptNo & "&DoCode=D01"
    End Function

    Public Shared Async Function Open(url As String) As Task(Of PageForm)
        Dim response = Await Client.GetAsync(url)
        Return Parse(url, Await response.EnsureSuccessStatusCode().Content.ReadAsStringAsync())
    End Function

    ''' <summary>Posts the form as it stands, changed by the name/value pairs given (Nothing leaves a field out).</summary>
    Public Async Function Post(ParamArray changes() As String) As Task(Of PageForm)
        Dim posted As New Dictionary(Of String, String)(Fields)
        For i = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then posted.Remove(changes(i)) Else posted(changes(i)) = changes(i + 1)
        Next
        Dim response = Await Client.PostAsync(Url, New FormUrlEncodedContent(posted))
        Return Parse(Url, Await response.EnsureSuccessStatusCode().Content.ReadAsStringAsync())
    End Function

    ''' <summary>The value attribute of the element with this id, or Nothing where there is none.</summary>
    Public Function ValueOf(id As String) As String
        Dim tag = Regex.Match(Html, "<input\b[^>]*\bid=""" & id & """[^>]*>")
        If Not tag.Success Then Return Nothing
        Dim value = Regex.Match(tag.Value, "\bvalue=""([^""]*)""")
        Return If(value.Success, WebUtility.HtmlDecode(value.Groups(1).Value), "")
    End Function

    Public Function InnerText(id As String) As String
        Return WebUtility.HtmlDecode(Regex.Replace(Regex.Match(Html, "id=""" & id & """[^>]*>(.*?)</div>", RegexOptions.Singleline).Groups(1).Value, "<[^>]*>", "")).Trim()
    End Function

    ''' <summary>The ticked rows of a list, by the code in their hidden input.</summary>
    Public Function Ticked(repeater As String, codeField As String) As List(Of String)
        Dim result As New List(Of String)
        For Each box As Match In Regex.Matches(Html, "name=""" & Regex.Escape(repeater) & "\$(ctl\d+)\$chkSelect""[^>]*checked")
            result.Add(Fields(repeater & "$" & box.Groups(1).Value & "$" & codeField))
        Next
        Return result
    End Function

    ''' <summary>The name of the tick box in the row of a list whose hidden code field holds code.</summary>
    Public Function TickBox(repeater As String, codeField As String, code As String) As String
        For Each pair In Fields
            If pair.Key.StartsWith(repeater & "$") AndAlso pair.Key.EndsWith("$" & codeField) AndAlso pair.Value = code Then
                Return pair.Key.Substring(0, pair.Key.Length - codeField.Length) & "chkSelect"
            End If
        Next
        Throw New KeyNotFoundException(code)
    End Function

    Private Shared Function Attr(tag As String, name As String) As String
        Dim m = Regex.Match(tag, "\b" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Private Shared Function Parse(url As String, html As String) As PageForm
        Dim page As New PageForm With {.Url = url, .Html = html}
        For Each tag As Match In Regex.Matches(html, "<input\b[^>]*>")
            Dim name = Attr(tag.Value, "name"), type = If(Attr(tag.Value, "type"), "text")
            If name Is Nothing Then Continue For
            If type = "checkbox" Then
                If tag.Value.Contains("checked=") Then page.Fields(name) = "on"
            ElseIf type = "text" OrElse type = "hidden" Then
                page.Fields(name) = If(Attr(tag.Value, "value"), "")
            End If
        Next
        For Each sel As Match In Regex.Matches(html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim options = Regex.Matches(sel.Groups(2).Value, "<option\b[^>]*>")
            Dim chosen = options.FirstOrDefault(Function(o) o.Value.Contains("selected="))
            page.Fields(Attr(sel.Groups(1).Value, "name")) = Attr(If(chosen, options(0)).Value, "value")
        Next
        For Each area As Match In Regex.Matches(html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            page.Fields(Attr(area.Groups(1).Value, "name")) = WebUtility.HtmlDecode(area.Groups(2).Value).TrimStart(ControlChars.Cr, ControlChars.Lf)
        Next
        Return page
    End Function
End Class
