<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the site with start.sh on a fresh database and stops it afterwards.</summary>
Public Class Site
    Implements IDisposable

    Public Const Url As String = "http://127.0.0.1:8080/"
    Private ReadOnly process As Process
    Private Shared counter As Integer
    Public ReadOnly Property Database As String

    Public Sub New()
        Dim root = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../.."))
        Database = Path.Combine(Path.GetTempPath(), "job2go-" & Guid.NewGuid().ToString("N") & ".db")
        process = Process.Start(New ProcessStartInfo("bash", {Path.Combine(root, "start.sh"), Database}))
        Using client As New HttpClient
            For i = 1 To 120
                Try
                    If client.GetAsync(Url & "Start.aspx").Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        Throw New TimeoutException("The site did not start.")
    End Sub

    ''' <summary>A name that no other test uses.</summary>
    Public Shared Function NewName(prefix As String) As String
        Return prefix & Threading.Interlocked.Increment(counter) & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>Whether the database file holds this text anywhere.</summary>
    Public Function Stores(value As String) As Boolean
        Return Text.Encoding.Latin1.GetString(File.ReadAllBytes(Database)).Contains(value)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' SIGTERM lets start.sh stop its servers and wait for them, so the next site finds its ports free.
        Process.Start("kill", {process.Id.ToString()}).WaitForExit()
        process.WaitForExit()
    End Sub
End Class

<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class

''' <summary>A second site, started when the first has stopped, whose database holds no offers.</summary>
<CollectionDefinition("EmptySite")>
Public Class EmptySiteCollection
    Implements ICollectionFixture(Of Site)
End Class

''' <summary>
''' A browser over HTTP: keeps the session cookie, reads the current page's form and posts it back
''' as a browser does (enabled fields only, checked radio buttons, selected options).
''' </summary>
Public Class Browser
    ' Browsers read a Location header with umlauts as UTF-8.
    Private ReadOnly client As New HttpClient(New SocketsHttpHandler With {.CookieContainer = New CookieContainer,
                                              .ResponseHeaderEncodingSelector = Function(name, request) Text.Encoding.UTF8})
    Public Property Html As String
    Public Property Address As Uri

    ''' <summary>Pages render their client-side validation for a browser's user agent only.</summary>
    Public Sub New()
        client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/156.0.0.0 Safari/537.36")
    End Sub

    Public Function Open(page As String) As String
        Return Load(client.GetAsync(New Uri(New Uri(Site.Url), page)).Result)
    End Function

    Private Function Load(response As HttpResponseMessage) As String
        Address = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>Clicks a submit button by its name (or id).</summary>
    Public Function Click(button As String, Optional fields As Object = Nothing) As String
        Dim name = Regex.Match(Html, "<input[^>]*type=""submit""[^>]*name=""([^""]*" & Regex.Escape(button) & ")""").Groups(1).Value
        Dim value = WebUtility.HtmlDecode(Attribute(Regex.Match(Html, "<input[^>]*name=""" & Regex.Escape(name) & """[^>]*>").Value, "value"))
        Return Submit("", fields, name, value)
    End Function

    ''' <summary>Raises a postback as the page's __doPostBack does (radio buttons, link buttons).</summary>
    Public Function PostBack(target As String, Optional fields As Object = Nothing) As String
        Return Submit(target, fields, Nothing, Nothing)
    End Function

    ''' <summary>Follows the link button or pager link with this text.</summary>
    Public Function Link(text As String) As String
        Dim target = Regex.Match(Html, "__doPostBack\((?:&#39;|')([^'&]+)(?:&#39;|')[^>]*>\s*" & Regex.Escape(text) & "\s*</a>").Groups(1).Value
        Assert.NotEqual("", target)
        Return PostBack(target)
    End Function

    ''' <summary>The postback name of the button in the grid row whose cells hold this text.</summary>
    Public Function RowButton(cellText As String) As String
        For Each row As Match In Regex.Matches(Html, "<tr[^>]*>(?:(?!</tr>).)*</tr>", RegexOptions.Singleline)
            If row.Value.Contains(">" & cellText & "</td>") Then
                Return Regex.Match(row.Value, "name=""([^""]+)""").Groups(1).Value
            End If
        Next
        Return Nothing
    End Function

    Private Function Submit(target As String, fields As Object, button As String, buttonValue As String) As String
        Dim form As New List(Of KeyValuePair(Of String, String))
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim tag = input.Value
            Dim type = Attribute(tag, "type")
            Dim name = Attribute(tag, "name")
            If name Is Nothing OrElse tag.Contains("disabled=") OrElse type = "submit" Then Continue For
            If type = "radio" OrElse type = "checkbox" Then
                If tag.Contains("checked=") OrElse (type = "radio" AndAlso Attribute(tag, "id") = target) Then values(name) = Attribute(tag, "value")
            Else
                values(name) = WebUtility.HtmlDecode(If(Attribute(tag, "value"), ""))
            End If
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            If Not area.Groups(1).Value.Contains("disabled=") Then values(Attribute(area.Value, "name")) = WebUtility.HtmlDecode(area.Groups(2).Value.TrimStart(ChrW(13)).TrimStart(ChrW(10)))
        Next
        For Each list As Match In Regex.Matches(Html, "<select([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            If list.Groups(1).Value.Contains("disabled=") Then Continue For
            Dim selected = Regex.Match(list.Groups(2).Value, "<option[^>]*selected=""selected""[^>]*>")
            If Not selected.Success Then selected = Regex.Match(list.Groups(2).Value, "<option[^>]*>")
            If selected.Success Then values(Attribute(list.Value, "name")) = WebUtility.HtmlDecode(Attribute(selected.Value, "value"))
        Next
        If fields IsNot Nothing Then
            For Each p In fields.GetType().GetProperties()
                values(p.Name) = CStr(p.GetValue(fields))
                If values(p.Name) Is Nothing Then values.Remove(p.Name)
            Next
        End If
        ' A browser runs the page's script that decodes __PREVIOUSPAGE before the form is posted.
        If values.ContainsKey("__PREVIOUSPAGE") AndAlso Html.Contains("decodeURI(previous.value)") Then values("__PREVIOUSPAGE") = Uri.UnescapeDataString(values("__PREVIOUSPAGE"))
        values("__EVENTTARGET") = target
        values("__EVENTARGUMENT") = ""
        If button IsNot Nothing Then values(button) = buttonValue
        Dim action = WebUtility.HtmlDecode(Attribute(Regex.Match(Html, "<form[^>]*>").Value, "action"))
        Return Load(client.PostAsync(New Uri(Address, action), New FormUrlEncodedContent(values)).Result)
    End Function

    Public Function RegisterPerson(user As String, password As String, Optional plz As String = "10115") As String
        Open("Registrierung.aspx")
        Return Click("btnRegistrieren", New With {.txtUsername = user, .txtPasswort = password, .txtPasswortBestätigung = password, .txtVorname = "Anna", .txtNachname = "Muster",
                     .txtWohnadresse = "Hauptstraße 1", .txtPLZ = plz, .txtOrt = "Berlin", .txtGeburtsdatum = "01.02.1990", .ddlGeschlecht = "weiblich"})
    End Function

    Public Function RegisterCompany(user As String, password As String, Optional firmenname As String = "Muster GmbH", Optional branche As String = "1") As String
        Open("Registrierung.aspx")
        PostBack("rdbFirma")
        Return Click("btnRegistrieren", New With {.txtUsernameFirma = user, .txtPasswortFirma = password, .txtPasswortBestätigungFirma = password, .txtFirmenname = firmenname,
                     .txtFirmenadresse = "Marktplatz 2", .txtPLZFirma = "80331", .txtOrtFirma = "München", .ddlFirmenbranche = branche})
    End Function

    ''' <summary>Adds a job offer (salary) or an internship (places) on the add-offer page.</summary>
    Public Function AddOffer(text As String, Optional places As String = Nothing) As String
        Open("FirmenAngeboteHinzufügen.aspx")
        If places Is Nothing Then Return Click("lblHinzufügen", New With {.txtAngebotstext = text, .txtGehalt = "3000", .txtGültigVon = "01.01.2026", .txtGültigBis = "31.12.2027"})
        PostBack("optPraktikumsplatz")
        Return Click("lblHinzufügen", New With {.txtAngebotstext = text, .txtAnzahl = places, .txtGültigVon = "01.02.2026"})
    End Function

    ''' <summary>Searches offers of this type ("optJobangebot" or "optPraktikumsplatz") on PersonenAngebotSuche.aspx.</summary>
    Public Function SearchOffers(type As String, text As String, Optional branche As String = "Alle") As String
        Open("PersonenAngebotSuche.aspx")
        If type <> "optJobangebot" Then PostBack(type)
        Return PostBack("lbtnSuchen", New With {.txtSuchtext = text, .lbBranche = branche})
    End Function

    ''' <summary>Shows the first offer found and applies to it with this text.</summary>
    Public Function Apply(type As String, search As String, text As String) As String
        SearchOffers(type, search)
        Click(Regex.Match(Html, "name=""(dgrAngebote\$[^""]+)""").Groups(1).Value)
        Open("Bewerbung.aspx")
        Return Click("btnSpeichern", New With {.txtBewerbungstext = text})
    End Function

    ''' <summary>Logs in on Start.aspx as "rbtPerson" or "rbtFirma".</summary>
    Public Function LogIn(role As String, user As String, password As String) As String
        Open("Start.aspx")
        PostBack(role)
        Return Click("btnLogIn", New With {.txtUsername = user, .txtPasswort = password})
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class
