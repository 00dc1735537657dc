''' <summary>
''' Covers a person's pages: start page counts, editing data, searching and viewing offers,
''' applying, and deleting applications page by page. The constructor registers and logs in a person
''' under a NewName token. CompanyOffers uses a second browser to register further companies whose
''' offer texts carry the same token, so searches by token find only this test's offers even though
''' the Site holds other tests' data. Listed reads the company names out of the search grid after
''' each search. EmptySiteTests runs in a collection of its own and searches before any offer
''' exists.
''' </summary>
<Collection("Site")>
Public Class PersonTests
    Private ReadOnly browser As New Browser
    ''' <summary>
    ''' One browser serves every company a test creates. Each CompanyOffers call registers a new
    ''' user and logs it in, replacing the previous company in that browser.
    ''' </summary>
    Private ReadOnly company As New Browser
    Private ReadOnly token As String = Site.NewName("tok")
    Private ReadOnly host As Site

    Public Sub New(site As Site)
        host = site
        browser.RegisterPerson(token, "geheim1")
        browser.LogIn("rbtPerson", token, "geheim1")
    End Sub

    ''' <summary>A company in the given branch ("1" Handel, "4" Gastronomie) adds offers with the token in their text.</summary>
    Private Sub CompanyOffers(firmenname As String, branche As String, jobs As Integer, Optional internships As Integer = 0)
        ' Offers are numbered from 1: jobs = 2 gives Job <token> 1 and Job <token> 2. Internships
        ' pass 3 as the second argument to AddOffer.
        Dim user = Site.NewName("firma")
        company.RegisterCompany(user, "geheim1", firmenname, branche)
        company.LogIn("rbtFirma", user, "geheim1")
        For i = 1 To jobs
            company.AddOffer("Job " & token & " " & i)
        Next
        For i = 1 To internships
            company.AddOffer("Praktikum " & token & " " & i, "3")
        Next
    End Sub

    ''' <summary>Searches offers; returns the company names listed.</summary>
    Private Function Search(type As String, text As String, branche As String) As String()
        browser.SearchOffers(type, text, branche)
        Return Listed()
    End Function

    ''' <summary>The company names the result grid lists.</summary>
    Private Function Listed() As String()
        ' Matches a cell ending in three dots and captures the cell after it. For example, <td>Job
        ' tok 1...</td><td>Handel tok</td> yields Handel tok.
        Return Regex.Matches(browser.Html, "\.\.\.</td><td>([^<]*)</td>").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub StartPageCountsOffersAndApplications()
        ' The total is read first because the shared Site may already hold other tests' offers.
        ' Adding one job and one internship raises it by 2.
        Dim total = CInt(Regex.Match(browser.Html, ">\((\d+)\)      Angeboten Gesamt.<").Groups(1).Value)
        CompanyOffers("Zähl GmbH", "1", 1, 1)
        browser.Apply("optJobangebot", token, "Ich bewerbe mich.")
        browser.Open("Personenverwaltung.aspx")
        Assert.Contains(">(" & (total + 2) & ")      Angeboten Gesamt.<", browser.Html)
        Assert.Contains(">(1)      Bewerbungen für Jobangebote und<", browser.Html)
        Assert.Contains(">(0)      Bewerbungen für Praktikumsplätze von Ihnen vorhanden.<", browser.Html)
        Assert.Contains(">" & token & "´s</span>", browser.Html)
    End Sub

    <Fact>
    Public Sub StartPageWithNobodyLoggedInOpensFrameset()
        Dim stranger As New Browser
        ' Without a login the page only closes itself and opens the frameset, while the logged-in
        ' browser gets the real page.
        Assert.Contains("self.close(); window.open('Frameset.htm');", stranger.Open("Personenverwaltung.aspx"))
        Assert.DoesNotContain("window.open('Frameset.htm')", browser.Open("Personenverwaltung.aspx"))
        Assert.Contains("src=""Start.aspx""", stranger.Open("Frameset.htm"))
    End Sub

    <Fact>
    Public Sub PersonEditsData()
        Assert.Contains("id=""txtVorname""", New Browser().Open("PersonenDatenVerwaltung.aspx"))
        browser.Link("Verwalten")
        Assert.Equal("/PersonenDatenVerwaltung.aspx", browser.Address.AbsolutePath)
        Assert.Contains("value=""Anna""", browser.Html)
        Assert.Contains("value=""01.02.1990""", browser.Html)
        Dim password = Site.NewName("pw")
        browser.PostBack("lbtnÄnderungenSpeichern", New With {.txtPasswort = password, .txtPasswortBestätigung = password, .txtVorname = "Berta", .txtGeburtsdatum = "03.04.1985", .ddlGeschlecht = "weiblich"})
        Assert.Contains("Änderungen wurde gespeichert", browser.Html)
        Assert.False(host.Stores(password))
        browser.Open("PersonenDatenVerwaltung.aspx")
        Assert.Contains("value=""Berta""", browser.Html)
        Assert.Contains("value=""03.04.1985""", browser.Html)
        browser.Link("Abbrechen")
        Assert.Equal("/Personenverwaltung.aspx", browser.Address.AbsolutePath)
        browser.LogIn("rbtPerson", token, password)
        Assert.Equal("/Personenverwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Theory>
    <InlineData("optJobangebot", "Keine Jobangebote vorhanden")>
    <InlineData("optPraktikumsplatz", "Keine Praktikumsangebote vorhanden")>
    Public Sub PersonSearchesOffers(type As String, noHit As String)
        CompanyOffers("Handel " & token, "1", 1, 1)
        CompanyOffers("Gastro " & token, "4", 1, 1)
        ' Empty text across all branches lists something, since other tests' offers are in the
        ' Site. With the token, both companies appear, in the order they were created.
        Assert.NotEmpty(Search(type, "", "Alle"))
        Assert.Equal({"Handel " & token, "Gastro " & token}, Search(type, token, "Alle"))
        Assert.Contains("Gastro " & token, Search(type, "", "4"))
        Assert.DoesNotContain("Handel " & token, Search(type, "", "4"))
        Assert.Equal({"Gastro " & token}, Search(type, token, "4"))
        ' Branch 2 has neither company, so the grid is empty and the no-hit alert is shown.
        Assert.Empty(Search(type, token, "2"))
        Assert.Contains(noHit, browser.Html)
        Assert.Empty(Search(type, "nirgends" & token, "Alle"))
        Assert.Contains(noHit, browser.Html)
        browser.Link("Abbrechen")
        Assert.Equal("/Personenverwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub SearchResultsPage()
        CompanyOffers("Viele " & token, "2", 6)
        ' Six jobs exist but only five are listed, because the grid shows five rows to a page; the
        ' > link then lists the sixth.
        Assert.Equal(5, Search("optJobangebot", token, "Alle").Length)
        browser.Link("&gt;")
        Assert.Equal({"Viele " & token}, Listed())
        ' A second Browser that shares only the page and the address follows < and is answered
        ' with the search form instead of the previous result page.
        Dim expired As New Browser With {.Html = browser.Html, .Address = browser.Address}
        Assert.Contains("id=""lbtnSuchen""", expired.Link("&lt;"))
    End Sub

    <Theory>
    <InlineData("optJobangebot", "Jobbewerbung gespeichert", "dieses Jobangebot")>
    <InlineData("optPraktikumsplatz", "Praktikumsbewerbung gespeichert", "dieses Praktikumsangebot")>
    Public Sub PersonViewsOfferAndAppliesOnce(type As String, saved As String, already As String)
        CompanyOffers("Bewerb " & token, "3", 1, 1)
        browser.SearchOffers(type, token)
        ' Clicks the first grid control whose name starts with dgrAngebote$, which is the only hit
        ' of this kind for the token.
        Assert.Contains("document.open('AngebotSehen.aspx'", browser.Click(Regex.Match(browser.Html, "name=""(dgrAngebote\$[^""]+)""").Groups(1).Value))
        Assert.Contains(">Bewerb " & token & "</td>", browser.Open("AngebotSehen.aspx"))
        Assert.Contains(If(type = "optJobangebot", "Job ", "Praktikum ") & token & " 1</td>", browser.Html)
        Assert.Contains("document.open('Bewerbung.aspx'", browser.Click("btnBewerben"))
        browser.Open("Bewerbung.aspx")
        ' 1001 characters are refused and exactly 1000 are saved, so the limit includes 1000.
        ' Reopening the form then reports an existing application and no longer offers the save
        ' button.
        Assert.Contains("Bewerbungstext maximal 1000 Zeichen", browser.Click("btnSpeichern", New With {.txtBewerbungstext = New String("x"c, 1001)}))
        Assert.Contains(saved, browser.Click("btnSpeichern", New With {.txtBewerbungstext = New String("y"c, 1000)}))
        Assert.Contains("Es ist schon eine Bewerbung für " & already & " vorhanden!", Net.WebUtility.HtmlDecode(browser.Open("Bewerbung.aspx")))
        Assert.DoesNotContain("btnSpeichern", browser.Html)
    End Sub

    <Fact>
    Public Sub PersonPagesAndDeletesApplications()
        CompanyOffers("Lösch " & token, "1", 6, 1)
        For i = 1 To 6
            ' Searching for the token plus i finds only job i here, because the numbers stop at 6,
            ' so token 1 cannot match a job 10.
            browser.Apply("optJobangebot", token & " " & i, "Bewerbung " & i & " " & token)
        Next
        browser.Apply("optPraktikumsplatz", token, "Praktikum bitte " & token)
        browser.Open("Personenverwaltung.aspx")
        browser.Link("Bewerbung löschen")
        Assert.Equal("/BewerbungLöschen.aspx", Uri.UnescapeDataString(browser.Address.AbsolutePath))
        ' Page one holds applications 1 to 5, and the > link shows 6 without 1.
        Assert.Contains(">Bewerbung 5 " & token & "</td>", browser.Html)
        browser.Link("&gt;")
        Assert.Contains(">Bewerbung 6 " & token & "</td>", browser.Html)
        Assert.DoesNotContain(">Bewerbung 1 ", browser.Html)
        Assert.Contains("Bewerbung wurde gelöscht", browser.Click(browser.RowButton("Bewerbung 6 " & token)))
        ' After 6 is deleted the grid is back on the page that has 5. Deleting 1 then leaves
        ' applications 2 to 5.
        Assert.Contains(">Bewerbung 5 " & token & "</td>", browser.Html)
        Assert.Contains("Bewerbung wurde gelöscht", browser.Click(browser.RowButton("Bewerbung 1 " & token)))
        Assert.DoesNotContain("Bewerbung 1 ", browser.Html)
        Assert.DoesNotContain("Bewerbung 6 ", browser.Html)
        browser.PostBack("optPraktikumsplatz")
        Assert.Contains(">Praktikum bitte " & token & "</td>", browser.Html)
        browser.Click(browser.RowButton("Praktikum bitte " & token))
        Assert.Contains("Keine Praktikumsbewerbung vorhanden", browser.Html)
        browser.Link("Abbrechen")
        ' Six job applications minus the two deleted leaves a count of 4 on the start page.
        Assert.Contains(">(4)      Bewerbungen für Jobangebote und<", browser.Html)
    End Sub
End Class

''' <summary>
''' This class has a collection of its own. Its first search expects no job offers at all, which
''' holds only while the site this collection uses has no offers from other tests.
''' </summary>
<Collection("EmptySite")>
Public Class EmptySiteTests
    Private ReadOnly person As New Browser
    Private ReadOnly company As New Browser

    Public Sub New(site As Site)
    End Sub

    <Fact>
    Public Sub SearchShowsOffersAddedAfterAnEmptySearch()
        Assert.Contains("Keine Jobangebote vorhanden", person.SearchOffers("optJobangebot", ""))
        Dim user = Site.NewName("firma")
        company.RegisterCompany(user, "geheim1", "Erste GmbH")
        company.LogIn("rbtFirma", user, "geheim1")
        company.AddOffer("Erstes Angebot")
        ' The person's page is posted back again and now lists the new company, so the search runs
        ' afresh rather than reusing the empty result.
        Assert.Contains(">Erste GmbH</td>", person.PostBack("lbtnSuchen"))
    End Sub
End Class
