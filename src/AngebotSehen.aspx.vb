' Shows the details of one job or internship offer and lets the user open the application window.
' On each load, Page_Load reads the offer kind from Session("Angebot") and the offer ID from
' Session("JobID") or Session("PraktikumID"). It queries that offer, joined with its company and
' sector, through DBCommand.Abfrage and binds the result to dgrAngebote. The button handler only
' writes a script that opens Bewerbung.aspx.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class AngebotSehen
    Inherits System.Web.UI.Page


#Region " Vom Web Form Designer generierter Code "

    'Hinweis: Die folgende Prozedur ist für den Web Form Designer erforderlich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'Hinweis: Die folgende Platzhalterdeklaration ist für den Web Form Designer erforderlich.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Die InitializeComponent-Anforderung ist für den Web Form Designer erforderlich.
        'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Runs on every request, postbacks included, so clicking the button also requeries the offer
    ''' and rebinds the grid before the click handler runs.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Compared as text; when Session("Angebot") is unset or holds any other value, neither
        ' branch runs and the grid is left unbound.
        If Session("Angebot") = "Job" Then
            Dim dtb As DataTable
            Dim str As String
            ' CONVERT style 104 renders both validity dates as dd.mm.yyyy text. CInt turns an
            ' unset JobID into 0 and throws on a non-numeric value, so only an integer reaches the
            ' query.
            str = "SELECT tblJobangebote.ID, tblJobangebote.angebotsText AS Text, tblJobangebote.gehalt AS Gehalt, convert(varchar(25),tblJobangebote.gültig_von,(104)) AS ab, convert(varchar(25),tblJobangebote.gültig_bis,(104)) AS bis, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM tblJobangebote INNER JOIN tblFirmen ON tblJobangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID where tblJobangebote.ID = '" & CInt(Session("JobID")) & "'"
            dtb = DBCommand.Abfrage(str)
            Me.dgrAngebote.DataSource = dtb
            Me.dgrAngebote.DataBind()


        ElseIf Session("Angebot") = "Praktikum" Then

            Dim dtb As DataTable
            Dim str As String
            ' Same shape as the job query, except that the third column is Plätze, taken from
            ' anzahlPraktikumspl, in place of Gehalt, so the bound table's columns differ by offer
            ' kind.
            str = "SELECT tblPraktikumsangebote.ID, tblPraktikumsangebote.angebotsText AS Text, tblPraktikumsangebote.anzahlPraktikumspl AS Plätze, convert(varchar(25),tblPraktikumsangebote.gültig_von,(104)) AS ab, convert(varchar(25),tblPraktikumsangebote.gültig_bis,(104)) AS bis, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM  tblPraktikumsangebote INNER JOIN tblFirmen ON tblPraktikumsangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID where tblPraktikumsangebote.ID = '" & CInt(Session("PraktikumID")) & "'"
            dtb = DBCommand.Abfrage(str)
            Me.dgrAngebote.DataSource = dtb
            Me.dgrAngebote.DataBind()

        End If
    End Sub

    Private Sub btnBewerben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBewerben.Click
        ' Writes a script into the response; when the browser runs it, a separate window named
        ' Bewerbung opens on Bewerbung.aspx without menu bar, toolbar or status bar. Nothing
        ' changes on the server.
        Response.Write("<script language=javascript>document.open('Bewerbung.aspx','Bewerbung','scrollbars=no,menubar=no,toolbar=no,location=no,status=no,resizeable=no,dependent=yes');</script>")
    End Sub
End Class
