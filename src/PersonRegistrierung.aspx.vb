Imports System.Web.UI.WebControls

Partial Class PersonRegistrierung
    Inherits System.Web.UI.Page

#Region " Vom Web Form Designer generierter Code "

    'Dieser Aufruf ist für den Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Der Webformdesigner benötigt den folgenden Aufruf.
        'Verwenden Sie nicht den Code-Editor zum Ändern.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Runs on every request, so the range validator for the birth date always gets fresh bounds.
    ''' The upper bound comes from the current date string with nine characters removed from index
    ''' ten. For a string shaped like dd.MM.yyyy HH:mm:ss, that cuts " HH:mm:ss" and leaves only the
    ''' date part, so no future day passes validation.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Datum an Kalender anpassen, so dass die größtmögliche Einstellung hier das aktuelle tagesdatum ist.
        'alle anderen Daten sind die zukünftigen und können nicht auswählbar sein. Aktuelle Zeit abschneiden, Format .net 
        'siehe format.net - Zeichenfolgen im Handbuch nachlesen
        RVDatum.MaximumValue = Date.Now.ToString.Remove(10, 9)
        ' The lower bound is fixed and written in the same day.month.year form as the upper bound,
        ' so both ends of the range match the date format the range validator uses.
        RVDatum.MinimumValue = "01.01.1900"
        ' The branch list is filled only on the first request. On postbacks the existing items and
        ' the user's choice stay in place, and clearing and reloading here would reset the
        ' selected branch before the register button reads it.
        If Me.Page.IsPostBack = False Then 'Nur beim allerersten Ausführen der Seite wird dies ausgelöst.
            ' The whole branch table is loaded, so its column order matters for the loop below.
            Dim dt As DataTable
            'Firmenbranchen abrufen
            dt = DBCommand.Abfrage("Select * from tblFirmenbranchen")
            'Zuerst alle Einträge entfernen
            Me.ddlFirmenbranche.Items.Clear()
            'Werte auf das Dropdownlist übertragen
            For Each dtrow As DataRow In dt.Rows
                ' One list entry is built per table row, in the order the query returns them.
                Dim eintrag As New ListItem
                ' Column 1 of tblFirmenbranchen is shown to the user.
                eintrag.Text = dtrow(1)
                ' Column 0 becomes the item value, which btnRegistrieren_Click later stores as
                ' firmenbranchenId for a company. Reordering the table columns would store the
                ' wrong field.
                eintrag.Value = dtrow(0)
                Me.ddlFirmenbranche.Items.Add(eintrag)
            Next
        End If
    End Sub
    ' Radiobutton als Checkbox verwendet, damit das Entfernen deaktiviert ist. Dennoch sind die Inhalte einer Gruppe und der Checked Eigenschaft 
    ' erhalten. Somit keine Verwirrung, wenn Datenfelder gezeigt oder versteckt werden. Sichtbar auf dem Bildschirm ist jedoch, 
    ' dass eine Radiobutton/Checkboxgruppe immer einen Eintrag ausgewählt haben muss.
    Private Sub rdbFirma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbFirma.CheckedChanged
        ' Switching to company mode enables every company field, label and validator and disables
        ' the person ones. Disabled validators are not counted by Page.IsValid, so only the chosen
        ' form is checked when registering. Any field added to one group must be switched in both
        ' handlers, or it stays in the wrong state.
        If rdbFirma.Checked = True Then
            RFVUsernameFirma.Enabled = True
            RFVPasswortFirma.Enabled = True
            RFVPasswortBestätigungFirma.Enabled = True
            RFVFirmenname.Enabled = True
            RFVFirmenadresse.Enabled = True
            RFVPLZFirma.Enabled = True
            RFVOrtFirma.Enabled = True
            CVFirmenbranche.Enabled = True
            REVPasswortFirma.Enabled = True
            CVPasswortBestätigungFirma.Enabled = True
            CVUsernamePasswortFirma.Enabled = True
            ddlFirmenbranche.Enabled = True
            txtUsernameFirma.Enabled = True
            txtPasswortFirma.Enabled = True
            txtPasswortBestätigungFirma.Enabled = True
            txtFirmenname.Enabled = True
            txtFirmenadresse.Enabled = True
            txtPLZFirma.Enabled = True
            txtOrtFirma.Enabled = True
            lblUsernamenFirma.Enabled = True
            lblPasswortFirma.Enabled = True
            lblPasswortBestätigungFirma.Enabled = True
            lblFirmenname.Enabled = True
            lblFirmenadresse.Enabled = True
            lblPLZFirma.Enabled = True
            lblOrtFirma.Enabled = True
            lblFirmenbranche.Enabled = True
            REVPLZZahlFirma.Enabled = True

            ' Person fields and their validators are turned off here, including the birth date and
            ' postcode pattern checks, so empty person fields cannot block a company registration.
            txtPasswort.Enabled = False
            txtPasswortBestätigung.Enabled = False
            txtVorname.Enabled = False
            txtNachname.Enabled = False
            txtWohnadresse.Enabled = False
            txtPLZ.Enabled = False
            txtOrt.Enabled = False
            txtGeburtsdatum.Enabled = False
            txtUsername.Enabled = False
            ddlGeschlecht.Enabled = False
            CVPasswortBestätigung.Enabled = False
            CVUsernamePasswort.Enabled = False
            RFVVorname.Enabled = False
            RFVNachname.Enabled = False
            RFVUsername.Enabled = False
            RFVWohnadresse.Enabled = False
            RFVPLZ.Enabled = False
            RFVOrt.Enabled = False
            RFVGeburtsdatum.Enabled = False
            RFVPasswort.Enabled = False
            RFVPasswortBestätigung.Enabled = False
            CVGeschlecht.Enabled = False
            CVPasswort.Enabled = False
            lblUsernamen.Enabled = False
            lblPasswort.Enabled = False
            lblPasswortBestätigung.Enabled = False
            lblVorname.Enabled = False
            lblNachname.Enabled = False
            lblGeschlecht.Enabled = False
            lblWohnadresse.Enabled = False
            lblPLZ.Enabled = False
            lblOrt.Enabled = False
            lblGeburtsdatum.Enabled = False
            REVGebDat.Enabled = False
            REVPLZZahl.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exact mirror of rdbFirma_CheckedChanged: the company group is disabled and the person group
    ''' enabled. Both handlers set every control explicitly, so the page state depends only on which
    ''' option was checked last.
    ''' </summary>
    Private Sub rdbPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPerson.CheckedChanged
        ' Only acts when this button became checked. Leaving it unchecked is handled by the other
        ' button's handler.
        If rdbPerson.Checked = True Then
            RFVUsernameFirma.Enabled = False
            RFVPasswortFirma.Enabled = False
            RFVPasswortBestätigungFirma.Enabled = False
            RFVFirmenname.Enabled = False
            RFVFirmenadresse.Enabled = False
            RFVPLZFirma.Enabled = False
            RFVOrtFirma.Enabled = False
            CVFirmenbranche.Enabled = False
            REVPasswortFirma.Enabled = False
            CVPasswortBestätigungFirma.Enabled = False
            CVUsernamePasswortFirma.Enabled = False
            ddlFirmenbranche.Enabled = False
            txtUsernameFirma.Enabled = False
            txtPasswortFirma.Enabled = False
            txtPasswortBestätigungFirma.Enabled = False
            txtFirmenname.Enabled = False
            txtFirmenadresse.Enabled = False
            txtPLZFirma.Enabled = False
            txtOrtFirma.Enabled = False
            lblUsernamenFirma.Enabled = False
            lblPasswortFirma.Enabled = False
            lblPasswortBestätigungFirma.Enabled = False
            lblFirmenname.Enabled = False
            lblFirmenadresse.Enabled = False
            lblPLZFirma.Enabled = False
            lblOrtFirma.Enabled = False
            lblFirmenbranche.Enabled = False
            REVPLZZahlFirma.Enabled = False

            ' Re-enables every person input, label and validator that the company handler switched
            ' off, including REVGebDat and REVPLZZahl.
            txtPasswort.Enabled = True
            txtPasswortBestätigung.Enabled = True
            txtVorname.Enabled = True
            txtNachname.Enabled = True
            txtWohnadresse.Enabled = True
            txtPLZ.Enabled = True
            txtOrt.Enabled = True
            txtGeburtsdatum.Enabled = True
            txtUsername.Enabled = True
            ddlGeschlecht.Enabled = True
            CVPasswortBestätigung.Enabled = True
            CVUsernamePasswort.Enabled = True
            RFVVorname.Enabled = True
            RFVNachname.Enabled = True
            RFVUsername.Enabled = True
            RFVWohnadresse.Enabled = True
            RFVPLZ.Enabled = True
            RFVOrt.Enabled = True
            RFVGeburtsdatum.Enabled = True
            RFVPasswort.Enabled = True
            RFVPasswortBestätigung.Enabled = True
            CVPasswort.Enabled = True
            lblUsernamen.Enabled = True
            lblPasswort.Enabled = True
            lblPasswortBestätigung.Enabled = True
            CVGeschlecht.Enabled = True
            lblVorname.Enabled = True
            lblNachname.Enabled = True
            lblGeschlecht.Enabled = True
            lblWohnadresse.Enabled = True
            lblPLZ.Enabled = True
            lblOrt.Enabled = True
            lblGeburtsdatum.Enabled = True
            REVGebDat.Enabled = True
            REVPLZZahl.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Leaves the page without writing anything to the database.
    ''' </summary>
    Private Sub btnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbrechen.Click
        'Zurück zur Startseite
        Response.Redirect("Start.aspx")
    End Sub

    'Hochkommas für SQL-Textwerte verdoppeln
    Private Shared Function SqlText(ByVal wert As String) As String
        ' A missing value becomes an empty string, so the caller still builds a valid '' literal
        ' instead of failing on concatenation.
        If wert Is Nothing Then
            Return ""
        End If
        ' Each single quote is doubled so the text stays inside its SQL string literal. For
        ' example, Gast's becomes Gast''s, which the database reads back as Gast's.
        Return wert.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Registers either a company or a person, depending on which option is checked. If neither is
    ''' checked, the handler ends without any query or message.
    ''' </summary>
    Private Sub btnRegistrieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrieren.Click
        ' Validators are enabled or disabled by the two CheckedChanged handlers, so this checks
        ' only the active form. Invalid input stops here, before any database access.
        If Not Page.IsValid Then Exit Sub
        'Abfrage
        'Überprüfen, ob Username bereits vorhanden ist.
        If rdbFirma.Checked = True Then
            ' The username is looked up only in tblFirmen. A name already used in tblPersonen is
            ' not checked on this path.
            Dim dt As DataTable = DBCommand.Abfrage("Select username from tblFirmen where tblFirmen.username = '" & SqlText(txtUsernameFirma.Text) & "'")
            ' Zero rows means the name is free. Any existing row sends the user to the message
            ' below.
            If dt.Rows.Count = 0 Then
                'Input eintragen
                Dim erfolgreich As Boolean
                ' The value list follows the column list one to one, so a new column needs a
                ' matching value in the same position. The branch id is the item value loaded from
                ' column 0. The password is not stored as typed; PasswortHash receives both
                ' username and password, and its result goes into the literal without SqlText.
                erfolgreich = DBCommand.AktionsAbfrage("Insert into tblFirmen (firmenbranchenId,username,passwort,firmenname,firmenadresse,PLZ,ort) values ('" & SqlText(Me.ddlFirmenbranche.SelectedItem.Value) & "', '" & SqlText(txtUsernameFirma.Text) & "', '" & DBCommand.PasswortHash(txtUsernameFirma.Text, txtPasswortFirma.Text) & "', '" & SqlText(txtFirmenname.Text) & "', '" & SqlText(txtFirmenadresse.Text) & "', '" & SqlText(txtPLZFirma.Text) & "', '" & SqlText(txtOrtFirma.Text) & "')")
                ' AktionsAbfrage reports success as a Boolean. Only a successful insert changes
                ' the buttons.
                If erfolgreich = True Then
                    'Benutzerinformation
                    Response.Write("<script>alert('Registrierung wurde gespeichert. Klicken Sie auf Log In um sich einzuloggen.')</script>")
                    'registrieren button unsichtbar und weiter-Button sichtbar machen
                    btnWeiter.Visible = True
                    ' Hiding the register button stops a second insert of the same data from this
                    ' page. The continue button only redirects.
                    btnRegistrieren.Visible = False
                Else
                    ' On failure, the register button stays visible so the user can correct input
                    ' and try again.
                    Response.Write("<script>alert('Registrierung fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
                End If
            Else
                ' Only the username box is cleared. The other company fields keep their values for
                ' the next attempt.
                Response.Write("<script>alert('Username schon vergeben.')</script>")
                txtUsernameFirma.Text = ""
            End If

        ElseIf rdbPerson.Checked = True Then
            ' Same flow as the company branch, but uniqueness is checked only in tblPersonen.
            Dim dt As DataTable = DBCommand.Abfrage("Select username from tblPersonen where tblPersonen.username = '" & SqlText(txtUsername.Text) & "'")
            If dt.Rows.Count = 0 Then
                'Input eintragen
                Dim erfolgreich As Boolean
                ' The birth date is stored as the text the user typed, already limited by the
                ' range validator. The gender comes from the dropdown's selected value. As above,
                ' the password goes in through PasswortHash with username and password.
                erfolgreich = DBCommand.AktionsAbfrage("Insert into tblPersonen (username,passwort,vorname,nachname,wohnadresse,PLZ,ort,geburtsdatum,geschlecht) values ('" & SqlText(txtUsername.Text) & "', '" & DBCommand.PasswortHash(txtUsername.Text, txtPasswort.Text) & "', '" & SqlText(txtVorname.Text) & "', '" & SqlText(txtNachname.Text) & "', '" & SqlText(txtWohnadresse.Text) & "', '" & SqlText(txtPLZ.Text) & "', '" & SqlText(txtOrt.Text) & "', '" & SqlText(txtGeburtsdatum.Text) & "', '" & SqlText(ddlGeschlecht.SelectedValue) & "')")
                If erfolgreich = True Then
                    'Benutzerinformation
                    Response.Write("<script>alert('Registrierung wurde gespeichert. Klicken Sie auf LOG IN um sich einzuloggen.')</script>")
                    'registrieren button unsichtbar und weiter-Button sichtbar machen
                    btnWeiter.Visible = True
                    ' Same button swap as in the company branch: no second submit, only the way
                    ' back.
                    btnRegistrieren.Visible = False
                Else
                    Response.Write("<script>alert('Registrierung fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
                End If
            Else
                Response.Write("<script>alert('Username schon vergeben.')</script>")
                ' Clears only the person username so a new name can be entered. All other person
                ' fields remain filled.
                txtUsername.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shown only after a successful registration and leads back to the start page.
    ''' </summary>
    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        'zurück zur Startseite
        Response.Redirect("Start.aspx")
    End Sub
End Class
