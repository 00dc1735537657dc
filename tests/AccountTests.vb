<Collection("Site")>
Public Class AccountTests
    Private ReadOnly browser As New Browser

    Public Sub New(site As Site)
    End Sub

    <Fact>
    Public Sub PersonRegistersAndLogsIn()
        Dim user = Site.NewName("person")
        Dim page = browser.RegisterPerson(user, "geheim1")
        Assert.Contains("Registrierung wurde gespeichert", page)
        Assert.Contains("id=""btnWeiter""", page)
        Assert.DoesNotContain("id=""btnRegistrieren""", page)
        browser.LogIn("rbtPerson", user, "geheim1")
        Assert.Equal("/Personenverwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub CompanyRegistersAndLogsIn()
        Dim user = Site.NewName("firma")
        Assert.Contains("Registrierung wurde gespeichert", browser.RegisterCompany(user, "geheim1"))
        browser.LogIn("rbtFirma", user, "geheim1")
        Assert.Equal("/FirmenVerwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub TakenUserNameIsRefused()
        Dim person = Site.NewName("person")
        browser.RegisterPerson(person, "geheim1")
        Assert.Contains("Username schon vergeben", browser.RegisterPerson(person, "anders1"))
        Dim company = Site.NewName("firma")
        browser.RegisterCompany(company, "geheim1")
        Assert.Contains("Username schon vergeben", browser.RegisterCompany(company, "anders1"))
        browser.LogIn("rbtPerson", person, "anders1")
        Assert.Contains("Falsches Passwort", browser.Html)
    End Sub

    <Fact>
    Public Sub LogInNeedsRoleKnownUserAndPassword()
        browser.Open("Start.aspx")
        Assert.Contains("disabled=""disabled"" id=""btnLogIn""", browser.Html)
        browser.PostBack("rbtPerson")
        Assert.Contains("Wählen Sie `Person´", browser.Click("btnLogIn", New With {.Rolle = CStr(Nothing), .txtUsername = "x", .txtPasswort = "y"}))
        Assert.Contains("Dieser Username ist nicht Registriert", browser.LogIn("rbtPerson", Site.NewName("niemand"), "geheim1"))
        Dim company = Site.NewName("firma")
        browser.RegisterCompany(company, "geheim1")
        Assert.Contains("Sie müssen ein Passwort eingegeben", browser.LogIn("rbtFirma", company, ""))
    End Sub

    <Theory>
    <InlineData("rbtPerson")>
    <InlineData("rbtFirma")>
    Public Sub ThreeWrongPasswordsDeactivateTheAccount(role As String)
        Dim user = Site.NewName("user")
        If role = "rbtPerson" Then browser.RegisterPerson(user, "geheim1") Else browser.RegisterCompany(user, "geheim1")
        Assert.Contains("Falsches Passwort", browser.LogIn(role, user, "falsch"))
        browser.LogIn(role, user, "falsch")
        Assert.Contains("wurde nach der 3. falschen eingabe des Passwortes deaktiviert", browser.LogIn(role, user, "falsch"))
        Assert.Contains("Dieser Username ist nicht Registriert", browser.LogIn(role, user, "geheim1"))
    End Sub
End Class
