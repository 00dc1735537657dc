''' <summary>
''' Lets a company browse the applications received for its job or internship offers and open one of
''' them in a popup window. The radio buttons pick the offer type and call fillDataGrid. It joins
''' the company's offers with their applications, keeps the query in Session("PagingSelect") and
''' binds the grid with one row per application. Paging reruns the stored query. The grid's Show
''' command puts the offer ID, application ID and offer type into the session and writes a script
''' that opens BewerbungSehen.aspx.
''' </summary>
Public Class FirmenAuswerten
    Inherits System.Web.UI.Page

#Region " Vom Web Form Designer generierter Code "

    'Dieser Aufruf ist für den Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Dieser Methodenaufruf ist für den Web Form-Designer erforderlich
        'Nicht mit dem Code-Editor bearbeiten.
        InitializeComponent()
    End Sub

#End Region

#Region "Methoden"

    ''' <summary>
    ''' The inner joins drop offers that have no application. An empty result therefore means that
    ''' none of the company's offers of that type has an application; in that case an alert is
    ''' written and the grid is hidden.
    ''' </summary>
    Public Function fillDataGrid() As Boolean
        Dim bewerbung As DataTable
        If optJobangebot.Checked = True Then
            ' Besides the offer ID, the application ID is selected as the second column.
            ' dgrAngebote_ItemCommand later reads these two values from cells 1 and 2 of the
            ' clicked row.
            Session("PagingSelect") = "SELECT tblJobangebote.ID,tblBewerbungen.ID AS Beberb, tblJobangebote.angebotsText AS Angebot, tblJobangebote.gehalt AS Gehalt, convert(varchar(25),tblJobangebote.gültig_von,(104)) AS ab,convert(varchar(25),tblJobangebote.gültig_bis,(104)) AS bis FROM tblFirmen INNER JOIN tblJobangebote ON tblFirmen.ID = tblJobangebote.firmenID INNER JOIN tblBewerbungen ON tblJobangebote.ID = tblBewerbungen.jobID WHERE tblFirmen.ID = '" & CInt(Session("FirmaID")) & "' "
            bewerbung = DBCommand.Abfrage(CStr(Session("PagingSelect")))
            If bewerbung.Rows.Count = 0 Then
                Response.Write("<script>alert('Keine Jobbewerbung vorhanden.')</script>")
                dgrAngebote.Visible = False
            Else
                dgrAngebote.DataSource = bewerbung
                dgrAngebote.DataBind()
            End If
        ElseIf optPraktikumsplatz.Checked = True Then
            Session("PagingSelect") = "SELECT tblPraktikumsangebote.ID, tblBewerbungen.ID AS Beberb, tblPraktikumsangebote.angebotsText AS Angebot, tblPraktikumsangebote.anzahlPraktikumspl AS Anzahl, convert(varchar(25),tblPraktikumsangebote.gültig_von,(104)) AS ab, convert(varchar(25),tblPraktikumsangebote.gültig_bis,(104)) AS bis FROM tblFirmen INNER JOIN tblPraktikumsangebote ON tblFirmen.ID = tblPraktikumsangebote.firmenID INNER JOIN tblBewerbungen ON tblPraktikumsangebote.ID = tblBewerbungen.praktikumID WHERE tblFirmen.ID = '" & CInt(Session("FirmaID")) & "' "
            bewerbung = DBCommand.Abfrage(CStr(Session("PagingSelect")))
            If bewerbung.Rows.Count = 0 Then
                Response.Write("<script>alert('Keine Praktikumsbewerbung vorhanden.')</script>")
                dgrAngebote.Visible = False
            Else
                dgrAngebote.DataSource = bewerbung
                dgrAngebote.DataBind()
            End If
        End If
    End Function
#End Region


#Region "private Methoden"
    ''' <summary>
    ''' No page reset happens on load here, so a postback keeps the grid's current page index.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lblAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbbrechen.Click
        Response.Redirect("FirmenVerwaltung.aspx")
    End Sub

    ''' <summary>
    ''' Makes the grid visible again after an earlier empty result hid it, and starts from page 0
    ''' before refilling.
    ''' </summary>
    Private Sub optJobangebot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJobangebot.CheckedChanged
        optJobangebot.Checked = True
        dgrAngebote.Visible = True
        dgrAngebote.CurrentPageIndex = 0
        fillDataGrid()
    End Sub

    Private Sub optPraktikumsplatz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPraktikumsplatz.CheckedChanged
        optPraktikumsplatz.Checked = True
        dgrAngebote.Visible = True
        dgrAngebote.CurrentPageIndex = 0
        fillDataGrid()
    End Sub

    Private Sub lblUsername_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        lblUsername.Text = CStr(Session("Name")) & "´s"
    End Sub

    ''' <summary>
    ''' Only the ID key for the checked offer type is written. Session("Angebot") records whether
    ''' JobID or PraktikumID belongs to this selection. Both cells are parsed with CInt, so
    ''' non-numeric cell text throws.
    ''' </summary>
    Private Sub dgrAngebote_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridCommandEventArgs) Handles dgrAngebote.ItemCommand
        If e.CommandName = "Show" Then
            If optJobangebot.Checked = True Then
                Session("JobID") = CInt(e.Item.Cells(1).Text)
                Session("BewID") = CInt(e.Item.Cells(2).Text)
                Session("Angebot") = "Job"
            ElseIf optPraktikumsplatz.Checked = True Then
                Session("PraktikumID") = CInt(e.Item.Cells(1).Text)
                Session("BewID") = CInt(e.Item.Cells(2).Text)
                Session("Angebot") = "Praktikum"
            End If
            ' The popup is opened by client script written into the response. The session values
            ' set above must therefore be in place before this line runs.
            Response.Write("<script language=javascript> window.open('BewerbungSehen.aspx','Bewerbung','width=650,height=312,left=10,top=225,scrollbars=no,menubar=no,toolbar=no,location=no,status=no,resizeable=no,dependent=yes');</script>")
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the stored query at the new page index; unlike fillDataGrid's callers, it leaves the
    ''' grid's visibility unchanged.
    ''' </summary>
    Private Sub dgrAngebote_PageIndexChanged(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridPageChangedEventArgs) Handles dgrAngebote.PageIndexChanged
        Dim BewData As DataTable = DBCommand.Abfrage(CStr(Session("PagingSelect")))
        dgrAngebote.DataSource = BewData
        dgrAngebote.CurrentPageIndex = e.NewPageIndex
        dgrAngebote.DataBind()
    End Sub
#End Region
End Class
