Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A signed-in browser on the started site: opens the GTT result entry page and posts it back as its UpdatePanel does
''' (partial postbacks), keeping the form's fields, the panel's markup and the scripts each answer runs.
''' </summary>
Public Class GttPage
    Public Const Site As String = "http://127.0.0.1:8080"
    Public ReadOnly Client As HttpClient
    Public Url As String
    Public Html As String
    Public Fields As Dictionary(Of String, String)
    Public Scripts As New List(Of String)

    Public Sub New(ByVal User As String, Optional ByVal Lab As String = "L01", Optional ByVal AutoRedirect As Boolean = True)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = AutoRedirect})
        If User <> "" Then SignIn(User, Lab, "")
    End Sub

    Public Function SignIn(ByVal User As String, ByVal Lab As String, ByVal ReturnUrl As String) As HttpResponseMessage
        Dim Form As New Dictionary(Of String, String) From {{"UserCode", User}, {"HoCode", "H01"}, {"LbCode", Lab}}
        Return Client.PostAsync(Site & "/Login.aspx?ReturnUrl=" & WebUtility.UrlEncode(ReturnUrl), New FormUrlEncodedContent(Form)).Result
    End Function

    Public Shared Function Address(ByVal Bill As String, Optional ByVal Ptype As String = "General") As String
        Return "/LabResult/GTTResultEntry.aspx?BmcSlno=" & Bill & "&bmcCnt=1&PdCode=GTT&Ptype=" & Ptype
    End Function

    Public Shared Function Open(ByVal User As String, ByVal Bill As String, Optional ByVal Ptype As String = "General", Optional ByVal Lab As String = "L01") As GttPage
        Dim Page As New GttPage(User, Lab)
        Page.Load(Address(Bill, Ptype))
        Return Page
    End Function

    Public Sub Load(ByVal Address As String)
        Url = Site & Address
        Html = Client.GetStringAsync(Url).Result
        Fields = ReadFields(Html)
        Scripts.Clear()
    End Sub

    ''' <summary>The posted name of the field whose name ends with Name, the last one (the entry row) where the grid repeats it.</summary>
    Public Function FieldName(ByVal Name As String) As String
        Return Regex.Matches(Html, "name=""([^""]*\b" & Regex.Escape(Name) & ")""").Last().Groups(1).Value
    End Function

    Public Sub SetField(ByVal Name As String, ByVal Value As String)
        Fields(FieldName(Name)) = Value
    End Sub

    ''' <summary>Fills the entry row as a user types it (the page's script copies the description into hidtestdesc).</summary>
    Public Sub Enter(ByVal Description As String, ByVal BGResult As String, ByVal UGResult As String, Optional ByVal Unit As String = "mg/dL")
        SetField("txtdesc", Description)
        SetField("hidtestdesc", Description)
        SetField("txtBGResult", BGResult)
        SetField("txtBGUnit", Unit)
        SetField("txtNormalValue", "70 - 100")
        SetField("txtUGResult", UGResult)
        SetField("txtUGUnit", "-")
    End Sub

    ''' <summary>Clicks an image button: the entry row's (imgAdd, imgclear), or a grid row's (Row from 1).</summary>
    Public Sub ClickImage(ByVal Name As String, Optional ByVal Row As Integer = 0)
        Dim Target As String = If(Row = 0, FieldName(Name), Regex.Matches(Html, "name=""([^""]*\$" & Name & ")""")(Row - 1).Groups(1).Value)
        Post(Target, New Dictionary(Of String, String) From {{Target & ".x", "5"}, {Target & ".y", "5"}})
    End Sub

    ''' <summary>Save: the page's Save button clicks the hidden submit button btnTempSave.</summary>
    Public Sub Save()
        Post("btnTempSave", New Dictionary(Of String, String) From {{"btnTempSave", ""}})
    End Sub

    ''' <summary>A button that posts back through __doPostBack (Print, View Previous).</summary>
    Public Sub PostBack(ByVal Target As String)
        Post(Target, New Dictionary(Of String, String) From {{"__EVENTTARGET", Target}})
    End Sub

    Private Sub Post(ByVal Target As String, ByVal Extra As Dictionary(Of String, String))
        Dim Form As New Dictionary(Of String, String)(Fields)
        Form("ScriptManager1") = "updMessage|" & Target
        Form("__ASYNCPOST") = "true"
        For Each Pair In Extra
            Form(Pair.Key) = Pair.Value
        Next
        Dim Request As New HttpRequestMessage(HttpMethod.Post, Url) With {.Content = New FormUrlEncodedContent(Form)}
        Request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        ReadDelta(Client.SendAsync(Request).Result.Content.ReadAsStringAsync().Result)
    End Sub

    ' A partial postback's answer: length|type|id|content| entries.
    Private Sub ReadDelta(ByVal Text As String)
        Dim Hidden As New Dictionary(Of String, String)
        Scripts.Clear()
        Dim i As Integer = 0
        While i < Text.Length
            Dim Parts() As String = Text.Substring(i).Split("|"c, 4)
            Dim Content As String = Parts(3).Substring(0, CInt(Parts(0)))
            i += Parts(0).Length + Parts(1).Length + Parts(2).Length + 3 + Content.Length + 1
            Select Case Parts(1)
                Case "updatePanel" : Html = Content
                Case "hiddenField" : Hidden(Parts(2)) = Content
                Case "scriptStartupBlock" : Scripts.Add(Content)
                Case "error" : Throw New Exception("The postback failed: " & Content)
            End Select
        End While
        Fields = ReadFields(Html)
        For Each Pair In Hidden
            Fields(Pair.Key) = Pair.Value
        Next
    End Sub

    ' The fields a browser posts: inputs that are not disabled, checkboxes that are ticked; no buttons.
    Private Shared Function ReadFields(ByVal Markup As String) As Dictionary(Of String, String)
        Dim Result As New Dictionary(Of String, String)
        For Each Tag As Match In Regex.Matches(Markup, "<input\b[^>]*>")
            Dim Attributes As New Dictionary(Of String, String)
            For Each Attribute As Match In Regex.Matches(Tag.Value, "([\w-]+)=""([^""]*)""")
                Attributes(Attribute.Groups(1).Value.ToLower()) = WebUtility.HtmlDecode(Attribute.Groups(2).Value)
            Next
            Dim Type As String = Attributes.GetValueOrDefault("type", "text")
            If Not Attributes.ContainsKey("name") OrElse Attributes.ContainsKey("disabled") OrElse {"image", "submit", "button"}.Contains(Type) Then Continue For
            If Type = "checkbox" AndAlso Not Attributes.ContainsKey("checked") Then Continue For
            Result(Attributes("name")) = Attributes.GetValueOrDefault("value", If(Type = "checkbox", "on", ""))
        Next
        Return Result
    End Function

    ''' <summary>The message the last answer shows through ShowError, or "" where it shows none.</summary>
    Public Function Message() As String
        Dim Shown As Match = Regex.Match(String.Join(";", Scripts), "ShowError\('\w+',\s*'([^']*)'\)")
        Return If(Shown.Success, Shown.Groups(1).Value.Trim(), "")
    End Function

    ''' <summary>The text inside the element with this id.</summary>
    Public Function Text(ByVal Id As String) As String
        Return Regex.Match(Html, "id=""" & Id & """[^>]*>([^<]*)<").Groups(1).Value.Trim()
    End Function

    ''' <summary>The opening tag of the element with this id.</summary>
    Public Function Tag(ByVal Id As String) As String
        Return Regex.Match(Html, "<[^>]*id=""" & Id & """[^>]*>").Value
    End Function

    ''' <summary>The rows the grid shows: description, BG result and UG result of each.</summary>
    Public Function Rows() As List(Of String)
        Dim Result As New List(Of String)
        Dim Descriptions = Regex.Matches(Html, "hiddesccode""[^>]*value=""([^""]*)""")
        Dim BG = Regex.Matches(Html, "hidBgresult""[^>]*value=""([^""]*)""")
        Dim UG = Regex.Matches(Html, "hidugresult""[^>]*value=""([^""]*)""")
        For i As Integer = 0 To Descriptions.Count - 1
            Result.Add(Descriptions(i).Groups(1).Value & " " & BG(i).Groups(1).Value & " " & UG(i).Groups(1).Value)
        Next
        Return Result
    End Function

    ''' <summary>The page the last answer's PrintPreview opens, read with this session.</summary>
    Public Function Preview() As String
        Dim Url As String = Regex.Match(String.Join(";", Scripts), "PrintPreview\('([^']*)'\)").Groups(1).Value
        Return Client.GetStringAsync(Site & "/LabResult/" & Url).Result
    End Function
End Class
