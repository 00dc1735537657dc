Imports Xunit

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
        Assert.EndsWith("/Personenverwaltung.aspx", browser.Address.AbsolutePath)
    End Sub
End Class
