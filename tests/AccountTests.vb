''' <summary>
''' Exercises registration and login for both roles through a Browser and checks each reply for the
''' site's German messages or for the address it lands on. Each test takes its names and passwords
''' from Site.NewName and registers the accounts it later logs into. The shared Site fixture is used
''' only to check, through Stores, that a chosen password does not turn up as stored.
''' </summary>
<Collection("Site")>
Public Class AccountTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts with its own
    ''' Browser.
    ''' </summary>
    Private ReadOnly browser As New Browser
    Private ReadOnly host As Site

    Public Sub New(site As Site)
        host = site
    End Sub

    <Fact>
    Public Sub PersonRegistersAndLogsIn()
        Dim user = Site.NewName("person")
        Dim password = Site.NewName("pw")
        Dim page = browser.RegisterPerson(user, password)
        Assert.Contains("Registrierung wurde gespeichert", page)
        Assert.Contains("id=""btnWeiter""", page)
        Assert.DoesNotContain("id=""btnRegistrieren""", page)
        Assert.False(host.Stores(password))
        browser.LogIn("rbtPerson", user, password)
        Assert.Equal("/Personenverwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub CompanyRegistersAndLogsIn()
        Dim user = Site.NewName("firma")
        Dim password = Site.NewName("pw")
        Assert.Contains("Registrierung wurde gespeichert", browser.RegisterCompany(user, password))
        Assert.False(host.Stores(password))
        browser.LogIn("rbtFirma", user, password)
        Assert.Equal("/FirmenVerwaltung.aspx", browser.Address.AbsolutePath)
    End Sub

    <Fact>
    Public Sub RegistrationChecksItsFieldsOnTheServer()
        Dim user = Site.NewName("person")
        ' The postcode 12a45 is refused, and the same name then registers. That shows the refused
        ' attempt kept nothing that would make the name count as taken.
        Assert.Contains("Die PLZ ist eine Zahl.", browser.RegisterPerson(user, "geheim1", "12a45"))
        Assert.DoesNotContain("Registrierung wurde gespeichert", browser.Html)
        Assert.Contains("Registrierung wurde gespeichert", browser.RegisterPerson(user, "geheim1"))
    End Sub

    <Fact>
    Public Sub TakenUserNameIsRefused()
        Dim person = Site.NewName("person")
        browser.RegisterPerson(person, "geheim1")
        Assert.Contains("Username schon vergeben", browser.RegisterPerson(person, "anders1"))
        Dim company = Site.NewName("firma")
        browser.RegisterCompany(company, "geheim1")
        Assert.Contains("Username schon vergeben", browser.RegisterCompany(company, "anders1"))
        ' The second registration's password fails here, so the refused registration did not
        ' replace the first password.
        browser.LogIn("rbtPerson", person, "anders1")
        Assert.Contains("Falsches Passwort", browser.Html)
    End Sub

    <Fact>
    Public Sub LogInNeedsRoleKnownUserAndPassword()
        browser.Open("Start.aspx")
        Assert.Contains("disabled=""disabled"" id=""btnLogIn""", browser.Html)
        browser.PostBack("rbtPerson")
        ' The role is chosen by postback first because the login button starts disabled. Sending
        ' Rolle as Nothing then brings back the prompt to choose a role.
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
        ' Attempts one to three are all wrong, and only the third reply reports deactivation.
        ' Afterwards even the right password is answered as an unknown user name.
        Assert.Contains("wurde nach der 3. falschen eingabe des Passwortes deaktiviert", browser.LogIn(role, user, "falsch"))
        Assert.Contains("Dieser Username ist nicht Registriert", browser.LogIn(role, user, "geheim1"))
    End Sub
End Class
