''' <summary>
''' Lets a logged-in company list its job or internship offers in a paged grid and delete one, after
''' first marking that offer's still-active applications inactive. The radio buttons choose the
''' offer type. Their handlers reset paging and call fillDataGrid, which builds the query for the
''' company in Session("FirmaID"), stores it in Session("PagingSelect") and binds the result. Paging
''' reruns that stored query, and the grid's Show command deletes the clicked offer and rebinds.
''' Each outcome is reported to the user through alert scripts written into the response.
''' </summary>
Public Class FirmenAngeboteLöschen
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
    ''' Picks the query by which radio button is checked; if neither is checked, nothing is bound.
    ''' The query text is kept in Session("PagingSelect") so that dgrAngebote_PageIndexChanged can
    ''' rebind the same rows on later postbacks. An empty result hides the grid after an alert, and
    ''' only the radio handlers and the paging handler make it visible again.
    ''' </summary>
    Public Function fillDataGrid() As Boolean
        Dim angebote As DataTable
        If optJobangebot.Checked = True Then
            ' The company ID goes through CInt first, so a non-numeric session value throws before
            ' any query runs. The validity dates are turned into text with CONVERT style 104, so
            ' the grid receives strings rather than date values.
            Session("PagingSelect") = "SELECT tblJobangebote.ID AS ID, tblJobangebote.angebotsText AS Angebotstext, tblJobangebote.gehalt AS Gehalt, convert(varchar(25),tblJobangebote.gültig_von,(104)) AS Von, convert(varchar(25),tblJobangebote.gültig_bis,(104)) AS Bis FROM tblJobangebote where tblJobangebote.firmenID = '" & CInt(Session("FirmaID")) & "' "
            angebote = DBCommand.Abfrage(CStr(Session("PagingSelect")))
            If angebote.Rows.Count = 0 Then
                Response.Write("<script>alert('Keine Jobangebot vorhanden.')</script>")
                dgrAngebote.Visible = False
            Else
                dgrAngebote.DataSource = angebote
                dgrAngebote.DataBind()
            End If
        ElseIf optPraktikumsplatz.Checked = True Then
            ' Same shape as the job query, except that the third column is the number of
            ' internship places instead of the salary.
            Session("PagingSelect") = "SELECT tblPraktikumsangebote.ID AS ID, tblPraktikumsangebote.angebotsText AS Angebotstext, tblPraktikumsangebote.anzahlPraktikumspl AS Anzahl, convert(varchar(25),tblPraktikumsangebote.gültig_von,(104)) AS Von, convert(varchar(25),tblPraktikumsangebote.gültig_bis,(104)) AS Bis FROM tblPraktikumsangebote where tblPraktikumsangebote.firmenID = '" & CInt(Session("FirmaID")) & "' "
            angebote = DBCommand.Abfrage(CStr(Session("PagingSelect")))
            If angebote.Rows.Count = 0 Then
                Response.Write("<script>alert('Keine Praktikumsangebot vorhanden.')</script>")
                dgrAngebote.Visible = False
            Else
                dgrAngebote.DataSource = angebote
                dgrAngebote.DataBind()
            End If
        End If
    End Function
#End Region

#Region "Private Methoden"

    ''' <summary>
    ''' Runs on every request, postbacks included, and before control events fire. Each postback
    ''' therefore starts on page 0 unless the paging handler later sets another index.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgrAngebote.CurrentPageIndex = 0
    End Sub

    Private Sub lbtnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAbbrechen.Click
        Response.Redirect("FirmenVerwaltung.aspx")
    End Sub

    ''' <summary>
    ''' Makes the grid visible again, because an earlier empty result may have hidden it. Returns to
    ''' page 0 because the new list may have fewer pages than the old one.
    ''' </summary>
    Private Sub optJobangebot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJobangebot.CheckedChanged
        dgrAngebote.Visible = True
        dgrAngebote.CurrentPageIndex = 0
        fillDataGrid()
    End Sub

    ''' <summary>
    ''' Same steps as the job handler, here for internship offers.
    ''' </summary>
    Private Sub optPraktikumsplatz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPraktikumsplatz.CheckedChanged
        dgrAngebote.Visible = True
        dgrAngebote.CurrentPageIndex = 0
        fillDataGrid()
    End Sub

    ''' <summary>
    ''' Shows the user's name from the session with a possessive suffix appended.
    ''' </summary>
    Private Sub lblUsername_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        lblUsername.Text = CStr(Session("Name")) & "´s"
    End Sub

    ''' <summary>
    ''' For the Show command, deactivates the applications of the clicked offer and then deletes the
    ''' offer itself. The tables used follow the currently checked radio button. The offer ID is
    ''' read as text from the row's second cell and parsed with CInt each time it is used.
    ''' </summary>
    Private Sub dgrAngebote_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridCommandEventArgs) Handles dgrAngebote.ItemCommand
        If e.CommandName = "Show" Then
            If optJobangebot.Checked = True Then
                ' Finds the still-active applications for this offer. The update inside the loop
                ' runs once per row found, and each run writes its own alert.
                Dim Bew As DataTable = DBCommand.Abfrage("SELECT tblBewerbungen.ID  FROM tblJobangebote INNER JOIN tblBewerbungen ON tblJobangebote.ID = tblBewerbungen.jobID Where tblJobangebote.ID='" & CInt(e.Item.Cells(1).Text) & "' and tblBewerbungen.inaktiv = 0")
                If Bew.Rows.Count <> 0 Then
                    Dim bewRow As DataRow
                    For Each bewRow In Bew.Rows
                        If DBCommand.AktionsAbfrage("update tblBewerbungen set inaktiv = 1  Where tblBewerbungen.jobID = '" & CInt(e.Item.Cells(1).Text) & "' ") = True Then
                            Response.Write("<script>alert('Die Bewerbungen zu diesen Angebot wurden deaktiviert.')</script>")
                        Else
                            Response.Write("<script>alert('Update fehlgeschlagen.')</script>")
                        End If
                    Next
                End If
                ' The delete is attempted whether or not the deactivation succeeded. Only a
                ' successful delete rebinds the grid, so that the removed row disappears from it.
                If DBCommand.AktionsAbfrage("delete from tblJobangebote Where ID = '" & CInt(e.Item.Cells(1).Text) & "' ") = True Then
                    Response.Write("<script>alert('Jobangebot wurde gelöscht.')</script>")
                    fillDataGrid()
                Else
                    Response.Write("<script>alert('Löschen fehlgeschlagen.Bitte nochmal versuchen.')</script>")
                End If
            ElseIf optPraktikumsplatz.Checked = True Then
                ' Internship variant: here applications are linked through praktikumID rather than
                ' jobID.
                Dim Bew As DataTable = DBCommand.Abfrage("SELECT tblBewerbungen.ID  FROM tblPraktikumsangebote INNER JOIN tblBewerbungen ON tblPraktikumsangebote.ID = tblBewerbungen.praktikumID Where tblPraktikumsangebote.ID='" & CInt(e.Item.Cells(1).Text) & "' and tblBewerbungen.inaktiv = 0")
                If Bew.Rows.Count <> 0 Then
                    Dim bewRow As DataRow
                    For Each bewRow In Bew.Rows
                        If DBCommand.AktionsAbfrage("update tblBewerbungen set inaktiv = 1  Where tblBewerbungen.praktikumID  = '" & CInt(e.Item.Cells(1).Text) & "' ") = True Then
                            Response.Write("<script>alert('Die Bewerbungen zu diesen Angebot wurden deaktiviert.')</script>")
                        Else
                            Response.Write("<script>alert('Update fehlgeschlagen.')</script>")
                        End If
                    Next
                End If
                If DBCommand.AktionsAbfrage("delete from tblPraktikumsangebote Where ID = '" & CInt(e.Item.Cells(1).Text) & "' ") = True Then
                    Response.Write("<script>alert('Praktikumsangebot wurde gelöscht.')</script>")
                    fillDataGrid()
                Else
                    Response.Write("<script>alert('Löschen fehlgeschlagen.Bitte nochmal versuchen.')</script>")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reruns the query that fillDataGrid saved in the session instead of rebuilding it, so paging
    ''' keeps the offer type and company of the last fill. Setting CurrentPageIndex here overrides
    ''' the reset to 0 done in Page_Load, which runs earlier in the same request.
    ''' </summary>
    Private Sub dgrAngebote_PageIndexChanged(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridPageChangedEventArgs) Handles dgrAngebote.PageIndexChanged
        Dim angebote As DataTable = DBCommand.Abfrage(CStr(Session("PagingSelect")))
        dgrAngebote.DataSource = angebote
        dgrAngebote.CurrentPageIndex = e.NewPageIndex
        dgrAngebote.Visible = True
        dgrAngebote.DataBind()
    End Sub


#End Region
End Class
