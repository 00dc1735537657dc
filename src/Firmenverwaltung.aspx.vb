' Serves a company's start page, where link buttons lead to the company's other pages or open a
' popup for adding an offer. The log-off button resets the login-related session values and
' returns to the start page. Three labels fill themselves in their own Load events with counts
' from DBCommand.Abfrage, each filtered by the session value "FirmaID", and their texts read as
' one sentence. Because control Load events run on every request, including postbacks, these
' queries run again on each button click before its Click handler.
Imports System.Web.UI.WebControls

Public Class Firmenverwaltung
    Inherits System.Web.UI.Page

#Region " Vom Web Form Designer generierter Code "

    'Dieser Aufruf ist für den ASP.NET Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lbtnAngebot As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lbtnVerwalten As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lbntAngebotLöschen As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lbtnAuswerten As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lbtnBeenden As System.Web.UI.WebControls.LinkButton
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Panel1 As System.Web.UI.WebControls.Panel
    Protected WithEvents lblUsername As System.Web.UI.WebControls.Label
    Protected WithEvents lblVonJob As System.Web.UI.WebControls.Label
    Protected WithEvents lblAngeboteges As System.Web.UI.WebControls.Label
    Protected WithEvents lblAnzJob As System.Web.UI.WebControls.Label
    Protected WithEvents lblAngPra As System.Web.UI.WebControls.Label

    'HINWEIS: Die folgende Platzhalterdeklaration ist für den Web Form-Designer erforderlich.
    'Nicht löschen oder verschieben.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Der ASP.NET Web Form-Designer verlangt diesen Methodenaufruf.
        'Nicht mit dem Code-Editor löschen.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
    End Sub

    '''''####################################################################    LINKS

    Private Sub lbtnVerwalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnVerwalten.Click

        Response.Redirect("FirmenDatenVerwalten.aspx")
    End Sub

    Private Sub lbtnAngebot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAngebot.Click
        ' The script is written into the response ahead of the page markup, so the popup opens
        ' while this page stays where it is and renders again.
        Response.Write("<script language=javascript> window.open('FirmenAngeboteHinzufügen.aspx','Angebot','width=620,height=362,left=15,top=225,scrollbars=no,menubar=no,toolbar=no,location=no,status=no,resizeable=no,dependent=yes');</script>")

    End Sub

    Private Sub lbntAngebotLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbntAngebotLöschen.Click

        Response.Redirect("FirmenAngeboteLöschen.aspx")
    End Sub

    Private Sub lbtnAuswerten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAuswerten.Click
        Response.Redirect("FirmenAuswerten.aspx")

    End Sub

    Private Sub lbtnBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnBeenden.Click
        ' The keys are overwritten with 0 or an empty string rather than removed, so later reads
        ' get those values instead of nothing.
        Session.Item("Zähler") = 0
        Session.Item("1Name") = ""
        Session.Item("2Name") = ""
        Session.Item("3Name") = ""
        Session.Item("AlleVersuch") = 0
        Session.Item("NonUser") = 0
        Session.Item("FirmaID") = 0
        Session.Item("PersonID") = 0
        ' Response.Redirect ends the current response by default, so nothing after this line runs.
        Response.Redirect("Start.aspx")


    End Sub

    Private Sub lblUsername_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        ' Appends a possessive suffix, so a "Name" of "Müller" shows as "Müller´s", and a missing
        ' name shows only "´s".
        lblUsername.Text = CStr(Session.Item("Name")) & "´s"
    End Sub

    Private Sub lblAngeboteges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAngeboteges.Load

        ' CInt turns a missing value into 0 and throws on text that is not a number.
        Dim DT1 As DataTable = DBCommand.Abfrage("SELECT COUNT(ID) FROM tblPraktikumsangebote WHERE firmenID = '" & CInt(Session.Item("FirmaID")) & "'")
        ' COUNT always returns exactly one row, so Rows(0)(0) exists and is 0 when the company has
        ' no offers.
        Dim Prakt As Integer = CInt(DT1.Rows(0)(0))

        Dim DT2 As DataTable = DBCommand.Abfrage("SELECT COUNT(ID) FROM tblJobangebote  WHERE firmenID = '" & CInt(Session.Item("FirmaID")) & "'")
        Dim Jobangebot As Integer = CInt(DT2.Rows(0)(0))

        ' The two counts are added, so 3 internship offers and 2 job offers give "(5)      Ihrer
        ' Angebote sind".
        lblAngeboteges.Text = "(" & CStr(Prakt + Jobangebot) & ")" & "      Ihrer Angebote sind"

    End Sub

    Private Sub lblAnzJob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAnzJob.Load
        ' The inner joins count only applications whose jobID matches a job offer of this company,
        ' and applications without a jobID drop out. The count is written into the text without
        ' conversion.
        Dim DT2 As DataTable = DBCommand.Abfrage("SELECT COUNT(tblBewerbungen.jobID) FROM tblFirmen INNER JOIN tblJobangebote ON tblFirmen.ID = tblJobangebote.firmenID INNER JOIN tblBewerbungen ON tblJobangebote.ID = tblBewerbungen.jobID WHERE tblFirmen.ID = '" & CInt(Session.Item("FirmaID")) & "'")
        lblAnzJob.Text = "(" & CStr(DT2.Rows(0)(0)) & ")" & "      Bewerbungen für Jobangebote und"

    End Sub

    Private Sub lblAngPra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAngPra.Load

        ' Uses the same join pattern as the job count, but through praktikumID. The closing text
        ' completes the sentence begun by the other two labels.
        Dim DT2 As DataTable = DBCommand.Abfrage("SELECT COUNT(tblBewerbungen.praktikumID) FROM tblFirmen INNER JOIN tblPraktikumsangebote ON tblFirmen.ID = tblPraktikumsangebote.firmenID INNER JOIN tblBewerbungen ON tblPraktikumsangebote.ID = tblBewerbungen.praktikumID WHERE tblFirmen.ID = '" & CInt(Session.Item("FirmaID")) & "'")
        lblAngPra.Text = "(" & CStr(DT2.Rows(0)(0)) & ")" & "      Bewerbungen für Praktikumsangebote vorhanden."

    End Sub

End Class
