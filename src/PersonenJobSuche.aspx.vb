Imports System.Web.UI.WebControls

''' <summary>
''' Code-behind for a search page where a logged-in person looks for job or internship offers by
''' free text and company sector, shows the hits in a paged DataGrid and opens a chosen offer in a
''' popup window.
''' </summary>
Public Class PersonenJobSuche
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'Der Aufruf ist für den Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'Die folgende Platzhalterdeklaration wird vom Web Form-Designer benötigt.
    Private designerPlaceholderDeclaration As System.Object

    ''' <summary>
    ''' Runs before Page_Load on every request and only forwards to InitializeComponent.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Der Web Form-Designer benötigt diesen Methodenaufruf.
        'Das Code innerhalb dieser Methode nicht mit dem Code-Generator bearbeitet werden.
        InitializeComponent()
    End Sub

#End Region


    '*****************************************************************************************
    '* Name: fillDataGrid	                                                                 *
    '*                                                                                       *
    '* Beschreibung:																	     *
    '*  Diese Funktion dient zur füllung der des DataGrids.    			                  *
    '*                                                                                       *
    '* Eingabeparameter:                                                                     *
    '*	-                                 													 *
    '*          																	         *
    '*                                                                                       *
    '* Rückgabe:  Boolean                                                                    *
    '*                                                                                       *
    '* Datum: 09.04.2003                                                                     *
    '*                                                                                       *
    '* Version: 1.0                                                                          *
    '*                                                                                       *
    '* Geändert am:                                                                          *
    '*****************************************************************************************

    Function fillDataGrid() As Boolean
        ' The grid is made visible first because the "no filter, no rows" case below hides it.
        ' Without this reset, a later search with hits would still render nothing. When neither
        ' radio button is checked, no branch queries anything and the grid stays visible with its
        ' previous data.
        Me.dgrAngebote.Visible = True
        ' The four ElseIf conditions cover every combination of "search text empty or not" and
        ' "sector is Alle or not", so exactly one branch runs. The sector item is selected in
        ' Page_Load on the first request, so SelectedItem is set. VB's And evaluates both sides,
        ' so both controls are always read.
        If txtSuchtext.Text = "" And lbBranche.SelectedItem.Text = "Alle" Then
            If optJobangebot.Checked = True Then
                ' The query is kept in Session("PagingSelect") so dgrAngebote_PageIndexChanged can
                ' run the same query again on a later postback. The column order is ID, Text,
                ' Firma, Ort, Branche, and the padding loops rely on index 1 being Text.
                ' left(...,20) cuts the offer text to at most 20 characters. The inner joins drop
                ' offers whose company or sector row is missing.
                Session("PagingSelect") = "SELECT tblJobangebote.ID as Nr,left(tblJobangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM tblJobangebote INNER JOIN tblFirmen ON tblJobangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID "
                ' DBCommand.Abfrage receives the SQL string read back from the session and returns
                ' a DataTable that is bound directly to the grid.
                Dim tblAngebote As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                If tblAngebote.Rows.Count = 0 Then
                    ' The alert script is written straight into the response stream, so it comes
                    ' out ahead of the page markup and pops up when the browser parses it.
                    Response.Write("<script>alert('Keine Jobangebote vorhanden.')</script>")
                    ' Only this unfiltered case hides the grid when there are no rows. The
                    ' filtered cases further down bind the empty table instead.
                    Me.dgrAngebote.Visible = False
                Else
                    ' Each row's Text cell is changed in the DataTable in memory before binding,
                    ' so the grid shows the changed value and the database is not touched.
                    For Each datZeile As DataRow In tblAngebote.Rows
                        ' PadLeft(20) left-pads shorter texts with spaces up to 20 characters, and
                        ' Insert(20, "...") then appends the dots at the end. For example, "Koch"
                        ' (4 chars) becomes 16 spaces + "Koch" + "...", 23 characters in all. A
                        ' 20-character text only gets "..." added. A NULL text would reach CType
                        ' as DBNull and raise an InvalidCastException.
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next

                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblAngebote
                    ' DataBind shows the page given by CurrentPageIndex, which every caller sets
                    ' to 0 before calling this function.
                    Me.dgrAngebote.DataBind()
                End If
            ElseIf optPraktikumsplatz.Checked = True Then
                ' The internship variant of the unfiltered query selects from
                ' tblPraktikumsangebote. It has the same column order, so the same index-1 padding
                ' applies.
                Session("PagingSelect") = "SELECT tblPraktikumsangebote.ID, left(tblPraktikumsangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM  tblPraktikumsangebote INNER JOIN tblFirmen ON tblPraktikumsangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID "
                ' The new query replaces the one stored in the session, so later paging follows
                ' this internship listing and not an earlier job search.
                Dim tblAngebote As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                If tblAngebote.Rows.Count = 0 Then
                    ' The message differs from the job branch only in wording. The grid is hidden
                    ' in the same way when the unfiltered internship list is empty.
                    Response.Write("<script>alert('Keine Praktikumsangebote vorhanden.')</script>")
                    Me.dgrAngebote.Visible = False
                Else
                    ' Same in-memory padding as in the job branch. It must run before DataBind, or
                    ' the grid would show the raw 20-character cut.
                    For Each datZeile As DataRow In tblAngebote.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next
                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblAngebote
                    ' The full table is bound, and the DataGrid picks out the rows of the current
                    ' page itself.
                    Me.dgrAngebote.DataBind()
                End If
            End If

        ElseIf (Not txtSuchtext.Text = "" And Not lbBranche.SelectedItem.Text = "Alle") Then

            ' The radio buttons decide the table. Jobangebot is checked first, so if both were
            ' checked, the job query would win.
            If optJobangebot.Checked = True Then
                ' LIKE '%text%' matches the search text anywhere in the full offer text, not just
                ' in the first 20 characters that are displayed. Replace doubles each single quote
                ' so the value stays inside the SQL string literal: O'Neil becomes O''Neil. CInt
                ' turns the sector value from Page_Load into an integer and throws on a
                ' non-numeric value.
                Session("PagingSelect") = "SELECT tblJobangebote.ID, left(tblJobangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM tblJobangebote INNER JOIN tblFirmen ON tblJobangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID WHERE tblJobangebote.angebotsText LIKE '%" & txtSuchtext.Text.Replace("'", "''") & "%' and tblFirmenbranchen.ID = '" & CInt(lbBranche.SelectedItem.Value) & "'"

                ' The search result becomes the paging source through the session value set just
                ' above.
                Dim tblAngebotesuche As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                ' With no hits, the user gets an alert, but unlike the unfiltered case the grid
                ' stays visible.
                If tblAngebotesuche.Rows.Count = 0 Then
                    Response.Write("<script>alert('Keine Jobangebote vorhanden.')</script>")
                    ' Binding the empty table clears rows left over from an earlier search.
                    ' Without this, the old hits would stay on screen under the "nothing found"
                    ' alert.
                    Me.dgrAngebote.DataSource = tblAngebotesuche
                    Me.dgrAngebote.DataBind()
                Else
                    ' The same padding and dot suffix as above. It is needed here because paging
                    ' re-runs the query and pads again, so both paths show the same format.
                    For Each datZeile As DataRow In tblAngebotesuche.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next
                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblAngebotesuche
                    ' The bound result starts at page 0, because the event handlers reset
                    ' CurrentPageIndex before calling this function.
                    Me.dgrAngebote.DataBind()
                End If
            ElseIf optPraktikumsplatz.Checked = True Then
                ' Internship search with both text and sector filters. The quote doubling and CInt
                ' conversion work as in the job query, but the LIKE is applied to
                ' tblPraktikumsangebote.angebotsText.
                Session("PagingSelect") = "SELECT tblPraktikumsangebote.ID, left(tblPraktikumsangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM  tblPraktikumsangebote INNER JOIN tblFirmen ON tblPraktikumsangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID Where  tblPraktikumsangebote.angebotsText like '%" & txtSuchtext.Text.Replace("'", "''") & "%' and tblFirmenbranchen.ID = '" & CInt(lbBranche.SelectedItem.Value) & "'"
                ' The query string from the session is run, so it is the same text a later page
                ' change will execute again.
                Dim tblPandesuche As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                ' An empty internship search result gets the alert, and the empty table is still
                ' bound below.
                If tblPandesuche.Rows.Count = 0 Then
                    Response.Write("<script>alert('Keine Praktikumsangebote vorhanden.')</script>")
                    ' Binding the empty table removes any rows still shown from a previous search.
                    Me.dgrAngebote.DataSource = tblPandesuche
                    Me.dgrAngebote.DataBind()
                Else
                    ' Each hit's Text column is padded to 20 characters and given the "..." suffix
                    ' before display.
                    For Each datZeile As DataRow In tblPandesuche.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next
                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblPandesuche
                    ' The filtered internship hits are shown starting at the current page index.
                    Me.dgrAngebote.DataBind()
                End If
            End If

        ElseIf txtSuchtext.Text = "" And Not lbBranche.SelectedItem.Text = "Alle" Then

            ' Jobangebot checked selects the job table for the sector-only query.
            If optJobangebot.Checked = True Then

                ' The sector ID from the list item value is turned into an integer with CInt and
                ' put inside quotes in the WHERE clause. Because the "Alle" case is handled in
                ' other branches, CInt never sees the text "Alle".
                Session("PagingSelect") = "SELECT tblJobangebote.ID, left(tblJobangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM tblJobangebote INNER JOIN tblFirmen ON tblJobangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID WHERE  tblFirmenbranchen.ID = '" & CInt(lbBranche.SelectedItem.Value) & "'"
                ' The result is held in tblBranche, a local name that is also used, for a
                ' different purpose, in Page_Load.
                Dim tblBranche As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))

                ' A sector with no job offers gets an alert, and the empty table is bound.
                If tblBranche.Rows.Count = 0 Then
                    Response.Write("<script>alert('Keine Jobangebote vorhanden.')</script>")
                    ' Binding the empty table clears the grid, which stays visible.
                    Me.dgrAngebote.DataSource = tblBranche
                    Me.dgrAngebote.DataBind()
                Else

                    ' The padding loop runs over every row of the sector result, not just the
                    ' current page, because the DataGrid pages after binding.
                    For Each datZeile As DataRow In tblBranche.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next

                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblBranche
                    ' All job offers of the sector are shown from the current page index on.
                    Me.dgrAngebote.DataBind()
                End If

            ElseIf optPraktikumsplatz.Checked = True Then
                ' Internship listing filtered only by sector, with the same column layout as the
                ' other queries.
                Session("PagingSelect") = "SELECT tblPraktikumsangebote.ID, Left(tblPraktikumsangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM  tblPraktikumsangebote INNER JOIN tblFirmen ON tblPraktikumsangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID Where tblFirmenbranchen.ID = '" & CInt(lbBranche.SelectedItem.Value) & "'"
                ' The stored query is run, and its result also serves later page changes.
                Dim tblPdrBranche As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                ' A sector without internships gets an alert and an empty grid.
                If tblPdrBranche.Rows.Count = 0 Then
                    Response.Write("<script>alert('Keine Praktikumsangebote vorhanden.')</script>")
                    ' The empty table replaces whatever rows were bound before.
                    Me.dgrAngebote.DataSource = tblPdrBranche
                    Me.dgrAngebote.DataBind()
                Else

                    ' The Text cell of each internship row gets the same padding and "..." suffix.
                    For Each datZeile As DataRow In tblPdrBranche.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next

                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblPdrBranche
                    ' The internship offers of the chosen sector are shown.
                    Me.dgrAngebote.DataBind()
                End If
            End If


        ElseIf Not txtSuchtext.Text = "" And lbBranche.SelectedItem.Text = "Alle" Then
            ' The job table is chosen when Jobangebot is checked.
            If optJobangebot.Checked = True Then
                ' With no sector clause, only the LIKE on the offer text narrows the result. The
                ' quotes in the search text are doubled as in the combined search.
                Session("PagingSelect") = "SELECT tblJobangebote.ID, left(tblJobangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM tblJobangebote INNER JOIN tblFirmen ON tblJobangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID WHERE tblJobangebote.angebotsText LIKE '%" & txtSuchtext.Text.Replace("'", "''") & "%' "
                ' The text-only job search result is the paging source from now on.
                Dim tblAngebotesuche As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                ' No matching job text gets an alert, and the empty table is bound.
                If tblAngebotesuche.Rows.Count = 0 Then
                    Response.Write("<script>alert('Keine Jobangebote vorhanden.')</script>")
                    ' Clears earlier rows so no stale hits stay under the alert.
                    Me.dgrAngebote.DataSource = tblAngebotesuche
                    Me.dgrAngebote.DataBind()
                Else

                    ' Pads each matching job text and adds "...".
                    For Each datZeile As DataRow In tblAngebotesuche.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next

                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblAngebotesuche
                    ' The text-filtered job offers are shown.
                    Me.dgrAngebote.DataBind()
                End If
            ElseIf optPraktikumsplatz.Checked = True Then
                ' Internship text search with the same LIKE pattern and quote doubling, run
                ' against tblPraktikumsangebote.
                Session("PagingSelect") = "SELECT tblPraktikumsangebote.ID, left(tblPraktikumsangebote.angebotsText,20) AS Text, tblFirmen.firmenname AS Firma, tblFirmen.ort AS Ort, tblFirmenbranchen.bezeichnung as Branche FROM  tblPraktikumsangebote INNER JOIN tblFirmen ON tblPraktikumsangebote.firmenID = tblFirmen.ID INNER JOIN tblFirmenbranchen ON tblFirmen.firmenbranchenID = tblFirmenbranchen.ID Where  tblPraktikumsangebote.angebotsText like '%" & txtSuchtext.Text.Replace("'", "''") & "%' "
                ' The result table is taken from the session-stored query.
                Dim tblPantext As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
                ' An empty internship text search gets an alert and an empty grid.
                If tblPantext.Rows.Count = 0 Then
                    Response.Write("<script>alert('Keine Praktikumsangebote vorhanden.')</script>")
                    ' Binding the empty table removes older rows.
                    Me.dgrAngebote.DataSource = tblPantext
                    Me.dgrAngebote.DataBind()
                Else

                    ' Pads each internship text and adds "..." before binding.
                    For Each datZeile As DataRow In tblPantext.Rows
                        datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
                    Next

                    'Datagrid anzeigen
                    Me.dgrAngebote.DataSource = tblPantext
                    ' The text-filtered internship offers are shown.
                    Me.dgrAngebote.DataBind()
                End If
            End If
        End If
    End Function


    '*****************************************************************************************
    '* Name: Page_Load	                                                                     *
    '*                                                                                       *
    '* Beschreibung:																	     *
    '*  Die Seite wird geladen    			                                                 *
    '*                                                                                       *
    '* Eingabeparameter:                                                                     *
    '*		- in:    																		 *
    '*          																	         *
    '*                                                                                       *
    '* Rückgabe: -  	                                                                     *
    '*                                                                                       *
    '* Datum: 09.04.2003                                                                     *
    '*                                                                                       *
    '* Version: 1.0                                                                          *
    '*                                                                                       *
    '* Geändert am:                                                                          *
    '*****************************************************************************************

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        ' The sector list is built only on the first request. On postbacks the items and the
        ' user's selection come back from view state, and rebuilding would reset the choice to
        ' "Alle".
        If Not Page.IsPostBack Then
            ' Every sector row is loaded. Below, column 0 is used as the item value and column 1
            ' as the displayed name.
            Dim tblBranche As DataTable = DBCommand.Abfrage("Select * from tblFirmenbranchen")
            Dim datZeile As DataRow
            ' The list is cleared so items from the markup do not mix with the loaded ones.
            lbBranche.Items.Clear()
            ' "Alle" is added as a plain string, so its text and value are both "Alle".
            ' fillDataGrid tests for this text to skip the sector filter.
            lbBranche.Items.Add("Alle")
            For Each datZeile In tblBranche.Rows
                ' Each sector gets its own ListItem so that the text and value can differ.
                Dim liEintrag As New ListItem()
                liEintrag.Text = CType(datZeile(1), String)
                ' The ID is stored as the item value, and fillDataGrid later parses it with CInt.
                liEintrag.Value = CType(datZeile(0), String)
                lbBranche.Items.Add(liEintrag)
            Next
            ' "Alle" is pre-selected, so SelectedItem is never Nothing when fillDataGrid first
            ' runs.
            lbBranche.Items(0).Selected = True
        End If

    End Sub

    '*****************************************************************************************
    '* Name: lbtnAbbrechen_Click	                                                         *
    '*                                                                                       *
    '* Beschreibung:																	     *
    '*  Der Benutzer kann die Suche abbrechen und wird auf die Personenverwaltung            *
    '*  weitergeleitet.                                                                      *
    '*                                                                                       *
    '* Eingabeparameter:                                                                     *
    '*		-                 																 *
    '*          																	         *
    '*                                                                                       *
    '* Rückgabe: -                                                                           *
    '*                                                                                       *
    '* Datum: 09.04.2003                                                                     *
    '*                                                                                       *
    '* Version: 1.0                                                                          *
    '*                                                                                       *
    '* Geändert am:                                                                          *
    '*****************************************************************************************

    Private Sub lbtnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAbbrechen.Click
        ' Leaves the search and sends the browser to the person management page.
        Response.Redirect("Personenverwaltung.aspx")
    End Sub

    '*****************************************************************************************
    '* Name: lbtnSuchen_Click	                                                             *
    '*                                                                                       *
    '* Beschreibung:																	     *
    '*  Nach dem Bestätigen des OK-Buttons werden die eingegebenen Werte geprüft             *
    '*  und in einer Datagrid angezeigt.                                                     *
    '*                                                                                       *
    '* Eingabeparameter:                                                                     *
    '*		-                 																 *
    '*          																	     	 *
    '*                                                                                       *
    '* Rückgabe: -                                                                           *
    '*                                                                                       *
    '* Datum: 09.04.2003                                                                     *
    '*                                                                                       *
    '* Version: 1.0                                                                          *
    '*                                                                                       *
    '* Geändert am:                                                                          *
    '*****************************************************************************************

    Private Sub lbtnSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnSuchen.Click
        ' The page index is reset before a new search. A shorter result could have fewer pages
        ' than the old index.
        dgrAngebote.CurrentPageIndex = 0
        ' The Boolean result of fillDataGrid is ignored.
        Call fillDataGrid()

    End Sub

    '*****************************************************************************************
    '* Name: optJobangebot_CheckedChanged	                                                 *
    '*                                                                                       *
    '* Beschreibung:																	     *
    '*  Wenn die Radiobutton Jobangebot  oder Praktikumsplatz geändert wird,                 *
    '*  wird die Datagrid aktualisiert.                                                      *
    '*                                                                                       *
    '* Eingabeparameter:																     *
    '*		-                 													             *
    '*          																	         *
    '*                                                                                       *
    '* Rückgabe: -      	                                                                  *
    '*                                                                                       *
    '* Datum: 09.04.2003                                                                     *
    '*                                                                                       *
    '* Version: 1.0                                                                          *
    '*                                                                                       *
    '* Geändert am:                                                                          *
    '*****************************************************************************************

    Private Sub optJobangebot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJobangebot.CheckedChanged
        ' Switching to job offers reloads the grid with the same filters and starts from the first
        ' page.
        dgrAngebote.CurrentPageIndex = 0
        ' Runs the search again so the grid matches the newly chosen offer type.
        Call fillDataGrid()
    End Sub

    '*****************************************************************************************
    '* Name: optPraktikumsplatz_CheckedChanged	                                             *
    '*                                                                                       *
    '* Beschreibung:																	     *
    '*  Wenn die Radiobutton Jobangebot  oder Praktikumsplatz geändert wird,                 *
    '*  wird die Datagrid aktualisiert.                                                      *
    '*                                                                                       *
    '* Eingabeparameter:																     *
    '*		-                 													             *
    '*          																	         *
    '*                                                                                       *
    '* Rückgabe: -      	                                                                 *
    '*                                                                                       *
    '* Datum: 09.04.2003                                                                     *
    '*                                                                                       *
    '* Version: 1.0                                                                          *
    '*                                                                                       *
    '* Geändert am:                                                                          *
    '*****************************************************************************************

    Private Sub optPraktikumsplatz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPraktikumsplatz.CheckedChanged
        ' Switching to internships also starts from page 0, for the same reason as the search
        ' button.
        dgrAngebote.CurrentPageIndex = 0
        ' Reloads with the current text and sector filters against the internship table.
        Call fillDataGrid()
    End Sub

    ''' <summary>
    ''' Fills the label each time the label itself loads, so it follows the current session value.
    ''' </summary>
    Private Sub lblUsername_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        ' The name from the session gets "´s" appended. If Session("Name") is Nothing, VB
        ' concatenation treats it as empty and the label shows only "´s".
        lblUsername.Text = CType(Session("Name"), String) + "´s"

    End Sub

    ''' <summary>
    ''' Handles the row buttons of the grid. Only the "Show" command is acted on, and other command
    ''' names are ignored.
    ''' </summary>
    Private Sub dgrAngebote_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridCommandEventArgs) Handles dgrAngebote.ItemCommand

        'Command Aufruf
        If e.CommandName = "Show" Then

            ' The radio button state at postback time decides whether the ID is saved as a job or
            ' an internship. This matches the grid only if the option was not changed without
            ' reloading.
            If Me.optJobangebot.Checked = True Then
                ' Cells(1) is the row's second grid cell. Its text is parsed with CInt, which
                ' throws if that cell does not hold a number.
                Session("JobID") = CInt(e.Item.Cells(1).Text)
                ' Session("Angebot") tells the popup page which of the two session IDs to read.
                Session("Angebot") = "Job"
            ElseIf Me.optPraktikumsplatz.Checked = True Then
                ' Internship IDs go to a separate session key, so a job ID saved earlier is kept.
                Session("PraktikumID") = CInt(e.Item.Cells(1).Text)
                ' The marker "Praktikum" pairs with Session("PraktikumID") in the same way that
                ' "Job" pairs with JobID.
                Session("Angebot") = "Praktikum"
            End If

            ' The script is written into the response and opens AngebotSehen.aspx in a fixed-size
            ' window named "Bewerbung". The page reads the IDs from the session values set just
            ' above, so those must be stored before this script runs.
            Response.Write("<script language=javascript> document.open('AngebotSehen.aspx','Bewerbung','width=620,height=312,left=15,top=225,scrollbars=no,menubar=no,toolbar=no,location=no,status=no,resizeable=no,dependent=yes');</script>")

        End If
    End Sub

    ''' <summary>
    ''' Page changes do not call fillDataGrid. They run the query saved in Session("PagingSelect")
    ''' again, so the current state of the text box and sector list is ignored until the next
    ''' search.
    ''' </summary>
    Private Sub dgrAngebote_PageIndexChanged(ByVal source As Object, ByVal e As System.Web.UI.WebControls.DataGridPageChangedEventArgs) Handles dgrAngebote.PageIndexChanged
        ' Queries the database again on every page change instead of caching rows. New or deleted
        ' offers therefore show up right away.
        Dim tblAngebote As DataTable = DBCommand.Abfrage(CType(Session("PagingSelect"), String))
        ' The data source is set before the padding loop. Both refer to the same table, so the
        ' padding still appears when binding.
        Me.dgrAngebote.DataSource = tblAngebote

        ' The new index must be set before DataBind, or the grid would bind the old page again.
        Me.dgrAngebote.CurrentPageIndex = e.NewPageIndex

        ' The padding is repeated here because the freshly loaded rows have only the raw
        ' 20-character cut from the SQL left().
        For Each datZeile As DataRow In tblAngebote.Rows
            datZeile(1) = CType(datZeile(1), String).PadLeft(20, " "c).Insert(20, "...")
        Next

        ' Binds the padded table and shows the page chosen in the pager.
        Me.dgrAngebote.DataBind()

    End Sub
End Class
