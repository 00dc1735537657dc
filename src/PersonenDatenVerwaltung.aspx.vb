''' <summary>
''' Shows a logged-in user's overview page, made of navigation links, counts of offers and of the
''' current person's applications, and a logout. Each label fills its own text in its Load handler
''' from the session or a database count through DBCommand.Abfrage, so the labels do not depend on
''' one another. The page relies on the session keys FirmaID, PersonID and Name set elsewhere, and
''' logout resets the keys the pages share before returning to Start.aspx.
''' </summary>
Public Class PersonenDatenVerwaltung
    Inherits System.Web.UI.Page

#Region " Vom Web Form Designer generierter Code "

    'Dieser Aufruf ist für den Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'Platzhalterdeklaration für den Web Form-Designer.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Für den Web Form-Designer ist folgender Methodenaufruf erforderlich.
        '         Er kann mit dem Web Form-Designer modifiziert werden.
        '         Verwenden Sie zum Bearbeiten auf keinen Fall den Code-Editor.
        InitializeComponent()
    End Sub

#End Region

    '* * * * * * * * * * * *
    '*      Angaben        *
    '*     von Webform     *
    '* * * * * * * * * * * *


   
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' VB's And evaluates both sides, and CInt of a missing session value yields 0, so a
        ' session with neither a company nor a person ID counts as not logged in.
        If CInt(Session("FirmaID")) = 0 And CInt(Session("PersonID")) = 0 Then
            ' The startup script closes this window in the browser and opens Frameset.htm instead;
            ' the rest of the page still renders on the server.
            Page.RegisterStartupScript("m", "<script>self.close(); window.open('Frameset.htm');</script>")
        End If
    End Sub

   
    Private Sub lbtnVerwalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnVerwalten.Click
        Response.Redirect("PersonenDatenVerwaltung.aspx")
    End Sub

    Private Sub lbtnBewerbungLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnBewerbungLöschen.Click
        Response.Redirect("BewerbungLöschen.aspx")
    End Sub

    '* * * * * * * * * * * * * * * * * * * * * * * *
    '*          LogOut falls ja: Alles           *
    '*           wird zur ausgangslage geschikt.   *
    '* * * * * * * * * * * * * * * * * * * * * * * *

    Private Sub lbtnLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnLogOut.Click
        ' Puts each shared session key back to its starting value, so a new login on the same
        ' session begins with zeroed counters and empty names.
        Session("Zähler") = 0
        Session("1Name") = ""
        Session("2Name") = ""
        Session("3Name") = ""
        Session("AlleVersuch") = 0
        Session("NonUser") = 0
        Session("FirmaID") = 0
        Session("PersonID") = 0
        Response.Redirect("Start.aspx")
    End Sub

    Private Sub lbtnAngeboteSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAngeboteSuchen.Click
        Response.Redirect("PersonenAngebotSuche.aspx")
    End Sub

    Private Sub lblUsername_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        ' Name "Test" gives "Test´s"; a missing Name gives only "´s".
        lblUsername.Text = CStr(Session("Name")) & "´s"
    End Sub

    Private Sub lblAngeboteges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAngeboteges.Load
        Dim dts As DataTable
        dts = DBCommand.Abfrage("SELECT COUNT(ID) FROM tblPraktikumsangebote ")
        Dim anzahlPraktika As Integer
        anzahlPraktika = CInt(dts.Rows(0)(0))
        Dim dtsJobs As DataTable
        dtsJobs = DBCommand.Abfrage("SELECT COUNT(ID) FROM tblJobangebote ")
        Dim anzahlJobs As Integer
        anzahlJobs = CInt(dtsJobs.Rows(0)(0))
        ' + binds tighter than &, so the two counts are added before the text is joined: 3
        ' internships and 5 jobs give "(8)      Angeboten Gesamt.".
        lblAngeboteges.Text = "(" & anzahlPraktika + anzahlJobs & ")      Angeboten Gesamt."
    End Sub

    Private Sub lblAnzJob_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAnzJob.Load
        Dim dts As DataTable
        ' COUNT(jobID) skips rows where jobID is NULL.
        dts = DBCommand.Abfrage("SELECT COUNT(jobID) FROM tblBewerbungen WHERE personenID = '" & CInt(Session("PersonID")) & "'")
        lblAnzJob.Text = "(" & CStr(dts.Rows(0)(0)) & ")      Bewerbungen für Jobangebote und"
    End Sub

    Private Sub lblAngPra_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAngPra.Load
        Dim dts As DataTable
        ' As with jobs, only application rows with a non-null praktikumID are counted; CInt keeps
        ' the quoted ID numeric.
        dts = DBCommand.Abfrage("SELECT COUNT(praktikumID) FROM tblBewerbungen WHERE personenID = '" & CInt(Session("PersonID")) & "'")
        lblAngPra.Text = "(" & CStr(dts.Rows(0)(0)) & ")      Bewerbungen für Praktikumsplätze von Ihnen vorhanden."
    End Sub
End Class
