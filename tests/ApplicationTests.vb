''' <summary>
''' Follows an application from a company's offer to the company's evaluation pages, with one
''' Browser logged in as a company and one as a person. The constructor registers both under the
''' same NewName token. The token also goes into the company name and into every offer and
''' application text, so searches and regexes find only this test's rows. ApplyToBoth must run
''' before the evaluation checks, because each test instance starts with a new company that has no
''' offers.
''' </summary>
<Collection("Site")>
Public Class ApplicationTests
    Private ReadOnly company As New Browser
    Private ReadOnly person As New Browser
    Private ReadOnly token As String = Site.NewName("tok")

    Public Sub New(site As Site)
        company.RegisterCompany(token, "geheim1", "Firma " & token)
        company.LogIn("rbtFirma", token, "geheim1")
        person.RegisterPerson(token, "geheim1")
        person.LogIn("rbtPerson", token, "geheim1")
    End Sub

    ''' <summary>The company adds a job and an internship; the person applies to both.</summary>
    Private Sub ApplyToBoth()
        company.AddOffer("Job " & token)
        company.AddOffer("Praktikum " & token, "2")
        For Each type In {"optJobangebot", "optPraktikumsplatz"}
            ' Each kind of offer gets its own application text, which CompanyReadsApplications
            ' later looks for on the application page.
            person.Apply(type, token, "Bewerbung auf " & type & " " & token)
        Next
    End Sub

    <Theory>
    <InlineData("optJobangebot")>
    <InlineData("optPraktikumsplatz")>
    Public Sub CompanyReadsApplications(type As String)
        ApplyToBoth()
        company.Open("FirmenVerwaltung.aspx")
        Assert.Contains(">(1)      Bewerbungen für Jobangebote und<", company.Html)
        Assert.Contains(">(1)      Bewerbungen für Praktikumsangebote vorhanden.<", company.Html)
        company.Link("Auswerten")
        Assert.Equal("/FirmenAuswerten.aspx", company.Address.AbsolutePath)
        company.PostBack(type)
        ' Group 2 is the number cell just before the offer text, and it is passed to RowButton to
        ' find that row's button. For example, <td>3</td><td>7</td><td>Job tok</td> gives 7.
        Dim row = Regex.Match(company.Html, "<td>(\d+)</td><td>(\d+)</td><td>(?:Job|Praktikum) " & token & "</td>")
        Assert.True(row.Success)
        Assert.Contains("window.open('BewerbungSehen.aspx'", company.Click(company.RowButton(row.Groups(2).Value)))
        company.Open("BewerbungSehen.aspx")
        Assert.Contains(">Bewerbung auf " & type & " " & token & "</td><td>Anna</td><td>Muster</td>", company.Html)
        company.Open("FirmenAuswerten.aspx")
        company.Link("Abbrechen")
        Assert.Equal("/FirmenVerwaltung.aspx", company.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub NoApplicationsAlerts()
        company.Open("FirmenAuswerten.aspx")
        Assert.Contains("Keine Jobbewerbung vorhanden", company.PostBack("optJobangebot"))
        Assert.Contains("Keine Praktikumsbewerbung vorhanden", company.PostBack("optPraktikumsplatz"))
    End Sub

    <Fact>
    Public Sub DeletingAnOfferDeactivatesItsApplications()
        ApplyToBoth()
        company.Open("FirmenAngeboteLöschen.aspx")
        company.PostBack("optJobangebot")
        company.Click(company.RowButton("Job " & token))
        Assert.Contains("Die Bewerbungen zu diesen Angebot wurden deaktiviert", company.Html)
        Assert.Contains("Jobangebot wurde gelöscht", company.Html)
        ' After the job offer is deleted, the person has no job applications left and the
        ' company's job count falls from 1 to 0. The internship application still counts 1.
        Assert.Contains("Keine Jobbewerbung vorhanden", person.Open("BewerbungLöschen.aspx"))
        Assert.Contains(">(0)      Bewerbungen für Jobangebote und<", company.Open("FirmenVerwaltung.aspx"))
        Assert.Contains(">(1)      Bewerbungen für Praktikumsangebote vorhanden.<", company.Html)
    End Sub
End Class
