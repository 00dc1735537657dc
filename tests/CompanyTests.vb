''' <summary>
''' Checks a logged-in company's own pages: start page counts, adding offers, editing its data,
''' deleting offers page by page, and logging out. The constructor registers a company named Alt
''' GmbH under a NewName user and logs it in, so each test begins on the company start page with no
''' offers. An AddOffer call with a second argument is answered as a saved internship, and a call
''' without one as a saved job.
''' </summary>
<Collection("Site")>
Public Class CompanyTests
    Private ReadOnly browser As New Browser
    Private ReadOnly user As String = Site.NewName("firma")
    Private ReadOnly host As Site

    Public Sub New(site As Site)
        host = site
        browser.RegisterCompany(user, "geheim1", "Alt GmbH")
        browser.LogIn("rbtFirma", user, "geheim1")
    End Sub

    <Fact>
    Public Sub StartPageGreetsAndCountsAddedOffers()
        Assert.Contains(">" & user & "´s</span>", browser.Html)
        Assert.Contains(">(0)      Ihrer Angebote sind<", browser.Html)
        Assert.Contains("window.open('FirmenAngeboteHinzufügen.aspx'", browser.Link("Angebot hinzufügen"))
        Assert.Contains("RFVAngebotsTextPraktikum.evaluationfunction = ""RequiredFieldValidatorEvaluateIsValid""", browser.Open("FirmenAngeboteHinzufügen.aspx"))
        Assert.Contains("Jobangebot gespeichert", browser.AddOffer("Koch gesucht"))
        Assert.Contains("Praktikumsangebot gespeichert", browser.AddOffer("Praktikum in der Küche", "2"))
        ' Text of 1001 characters is refused, which is why the count checked below is 2, not 3.
        Assert.Contains("Bewerbungstext maximal 1000 Zeichen", browser.AddOffer(New String("x"c, 1001)))
        browser.Open("FirmenVerwaltung.aspx")
        Assert.Contains(">(2)      Ihrer Angebote sind<", browser.Html)
        Assert.Contains(">(0)      Bewerbungen für Jobangebote und<", browser.Html)
    End Sub

    <Fact>
    Public Sub CompanyEditsItsData()
        ' A browser with no login still gets the data form.
        Assert.Contains("id=""txtFirmenname""", New Browser().Open("FirmenDatenVerwalten.aspx"))
        browser.Link("Verwalten")
        Assert.Equal("/FirmenDatenVerwalten.aspx", browser.Address.AbsolutePath)
        Assert.Contains("value=""Alt GmbH""", browser.Html)
        Assert.Contains(">Handel</option>", browser.Html)
        Dim password = Site.NewName("pw")
        ' Branch value 3 is picked in the drop-down here and is checked as the selected option
        ' after the page is reopened.
        browser.PostBack("lbtnÄnderungenSpeichern", New With {.txtPasswortFirma = password, .txtPasswortBestätigungFirma = password, .txtFirmenname = "Neu AG", .txtPLZFirma = "01067", .txtOrtFirma = "Bonn", .ddlFirmenbranche = "3"})
        Assert.Contains("Änderungen wurde gespeichert", browser.Html)
        Assert.False(host.Stores(password))
        browser.Open("FirmenDatenVerwalten.aspx")
        Assert.Contains("value=""Neu AG""", browser.Html)
        Assert.Contains("value=""01067""", browser.Html)
        Assert.Contains("value=""Bonn""", browser.Html)
        Assert.Contains("selected=""selected"" value=""3""", browser.Html)
        browser.Link("Abbrechen")
        Assert.Equal("/FirmenVerwaltung.aspx", browser.Address.AbsolutePath)
        ' Logging in with the new password reaches the company page, so the password change took
        ' effect.
        browser.LogIn("rbtFirma", user, password)
        Assert.Equal("/FirmenVerwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub CompanyPagesAndDeletesOffers()
        ' Twelve job offers are made, the twelfth by clicking the add button directly. With five
        ' rows to a grid page, page 1 holds Stelle 1 to 5, page 2 holds Stelle 6 to 10 and page 3
        ' holds Stelle 11 and 12, as the checks below expect.
        For i = 1 To 11
            browser.AddOffer("Stelle " & i)
        Next
        browser.Open("FirmenAngeboteHinzufügen.aspx")
        browser.Click("lblHinzufügen", New With {.txtAngebotstext = "Stelle 12"})
        browser.AddOffer("Praktikum A", "1")
        browser.Open("FirmenVerwaltung.aspx")
        browser.Link("Angebote löschen")
        Assert.Equal("/FirmenAngeboteLöschen.aspx", Uri.UnescapeDataString(browser.Address.AbsolutePath))
        browser.PostBack("optJobangebot")
        Assert.Contains(">Stelle 5</td>", browser.Html)
        Assert.DoesNotContain(">Stelle 6</td>", browser.Html)
        browser.Link("3")
        Assert.Contains(">Stelle 12</td>", browser.Html)
        ' The last page has only two rows, and no NULL text may fill the empty ones.
        Assert.DoesNotContain("NULL", browser.Html)
        Assert.DoesNotContain(">Stelle 10</td>", browser.Html)
        browser.Link("2")
        Assert.Contains(">Stelle 6</td>", browser.Html)
        Assert.DoesNotContain(">Stelle 11</td>", browser.Html)
        browser.Link("1")
        Assert.Contains(">Stelle 1</td>", browser.Html)
        Assert.DoesNotContain(">Stelle 6</td>", browser.Html)
        browser.Link("3")
        browser.Click(browser.RowButton("Stelle 12"))
        Assert.Contains("Jobangebot wurde gelöscht", browser.Html)
        ' After the delete the grid shows Stelle 1 again, so it has returned to its first page.
        Assert.Contains(">Stelle 1</td>", browser.Html)
        Assert.DoesNotContain("Stelle 12", browser.Html)
        Assert.DoesNotContain("NULL", browser.PostBack("optPraktikumsplatz"))
        browser.Click(browser.RowButton("Praktikum A"))
        Assert.Contains("Praktikumsangebot wurde gelöscht", browser.Html)
        Assert.Contains("Keine Praktikumsangebot vorhanden", browser.Html)
        browser.Open("FirmenVerwaltung.aspx")
        ' Twelve jobs plus one internship, minus the two deleted, leaves 11.
        Assert.Contains(">(11)      Ihrer Angebote sind<", browser.Html)
    End Sub

    <Fact>
    Public Sub EmptyOfferListAlerts()
        browser.Open("FirmenAngeboteLöschen.aspx")
        Assert.Contains("Keine Jobangebot vorhanden", browser.PostBack("optJobangebot"))
        ' An empty list shows the alert but renders no grid.
        Assert.DoesNotContain("id=""dgrAngebote""", browser.Html)
        browser.Link("Abbrechen")
        Assert.Equal("/FirmenVerwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub CompanyLogsOut()
        browser.Link("Beenden")
        Assert.Equal("/Start.aspx", browser.Address.AbsolutePath)
        ' After logout the company page still opens but counts no offers.
        Assert.Contains(">(0)      Ihrer Angebote sind<", browser.Open("FirmenVerwaltung.aspx"))
    End Sub
End Class
