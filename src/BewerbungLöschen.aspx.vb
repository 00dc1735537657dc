' Lists the person's own applications for jobs or for internships, depending on the checked radio
' option, in a paged grid where each row can be deleted. fillDataGrid builds the query for the
' checked option, stores it in Session("PagingSelect") and binds the result. Page_Load, both
' option handlers and a successful delete call it. Page changes reuse the stored query directly,
' so paging relies on fillDataGrid having set it earlier in the session.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Public Class BewerbungLöschen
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
    ''' If neither option is checked, nothing is queried, the grid keeps its state and
    ''' Session("PagingSelect") keeps the previous query.
    ''' </summary>
    Function fillDataGrid() As Boolean
        If optJobangebot.Checked = True Then
            ' The query is kept in Session("PagingSelect") so a page change reruns it without
            ' knowing which option is checked.
            Session("PagingSelect") = "SELECT tblBewerbungen.ID as Nr, tblBewerbungen.bewerbungsText as Text,tblFirmen.firmenname as Firma FROM tblBewerbungen INNER JOIN tblJobangebote ON tblBewerbungen.jobID = tblJobangebote.ID INNER JOIN tblFirmen ON tblJobangebote.firmenID = tblFirmen.ID where tblBewerbungen.personenID = '" & CInt(Session("PersonID")) & "' "
            Dim tbl As DataTable
            tbl = DBCommand.Abfrage(CStr(Session("PagingSelect")))

            ' An empty result hides the grid and its heading label and shows an alert, so a person
            ' with no applications of this kind sees no empty table.
            If tbl.Rows.Count = 0 Then
                lblBewerbungen.Visible = False
                Response.Write("<script>alert('Keine Jobbewerbung vorhanden.')</script>")
                dgrBewerbungen.Visible = False
            Else
                dgrBewerbungen.Visible = True
                dgrBewerbungen.DataSource = tbl
                dgrBewerbungen.DataBind()
            End If

        ElseIf optPraktikumsplatz.Checked = True Then
            Session("PagingSelect") = "SELECT tblBewerbungen.ID as Nr, tblBewerbungen.bewerbungsText as Text,tblFirmen.firmenname as Firma FROM tblBewerbungen INNER JOIN tblPraktikumsangebote ON tblBewerbungen.praktikumID = tblPraktikumsangebote.ID INNER JOIN tblFirmen ON tblPraktikumsangebote.firmenID = tblFirmen.ID where tblBewerbungen.personenID = '" & CInt(Session("PersonID")) & "' "
            Dim tbl As DataTable
            tbl = DBCommand.Abfrage(CStr(Session("PagingSelect")))

            If tbl.Rows.Count = 0 Then
                lblBewerbungen.Visible = False
                Response.Write("<script>alert('Keine Praktikumsbewerbung vorhanden.')</script>")
                dgrBewerbungen.Visible = False
            Else
                dgrBewerbungen.Visible = True
                dgrBewerbungen.DataSource = tbl
                dgrBewerbungen.DataBind()
            End If

        End If
    End Function

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On postbacks the grid is restored from view state, so data is loaded here only on the
        ' first request; later reloads go through the event handlers.
        If Not Page.IsPostBack Then
            fillDataGrid()
        End If
    End Sub

    Private Sub lblAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbbrechen.Click
        Response.Redirect("Personenverwaltung.aspx")
    End Sub

    Private Sub optJobangebot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJobangebot.CheckedChanged
        dgrBewerbungen.Visible = True
        ' Reset before rebinding because the index kept from the other list may exceed the page
        ' count of the new one, which DataGrid rejects when binding.
        dgrBewerbungen.CurrentPageIndex = 0
        fillDataGrid()
    End Sub

    Private Sub lblUsername_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        ' Builds a possessive from the session name, e.g. a name X becomes X´s; an unset name
        ' gives just ´s.
        lblUsername.Text = CStr(Session("Name")) & "´s"
    End Sub

    Private Sub optPraktikumsplatz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPraktikumsplatz.CheckedChanged
        dgrBewerbungen.Visible = True
        dgrBewerbungen.CurrentPageIndex = 0
        fillDataGrid()
    End Sub

    Private Sub dgrBewerbungen_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridCommandEventArgs) Handles dgrBewerbungen.ItemCommand
        If e.CommandName = "Show" Then
            ' Cell 1 of the clicked row must hold the Nr value. The personenID condition limits
            ' the delete to the current person's own applications.
            If DBCommand.AktionsAbfrage("delete from tblBewerbungen Where ID = '" & CInt(e.Item.Cells(1).Text) & "' and personenID = '" & CInt(Session("PersonID")) & "' ") = True Then
                Response.Write("<script>alert('Bewerbung wurde gelöscht.')</script>")
                ' Reruns the query so the deleted row disappears from the grid; a page that the
                ' deleted row leaves empty gives way to the one before it.
                If dgrBewerbungen.Items.Count = 1 And dgrBewerbungen.CurrentPageIndex > 0 Then dgrBewerbungen.CurrentPageIndex -= 1
                ' Rebinding through fillDataGrid also shows the no-application alert and hides the
                ' grid once the last row has been deleted.
                fillDataGrid()
            Else
                Response.Write("<script>alert('Löschen fehlgeschlagen.Bitte nochmal versuchen.')</script>")
            End If
        End If
    End Sub

    Private Sub dgrBewerbungen_PageIndexChanged(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridPageChangedEventArgs) Handles dgrBewerbungen.PageIndexChanged
        ' Reruns the stored query instead of calling fillDataGrid, so paging does not depend on
        ' the option state and skips the empty-result alert. The new index is set before DataBind,
        ' which uses it to pick the rows shown.
        Dim dst As DataTable = DBCommand.Abfrage(CStr(Session("PagingSelect")))
        dgrBewerbungen.DataSource = dst
        dgrBewerbungen.CurrentPageIndex = e.NewPageIndex
        dgrBewerbungen.Visible = True
        dgrBewerbungen.DataBind()
    End Sub
End Class
