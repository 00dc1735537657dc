''' <summary>
''' Serves a profile page where the signed-in person edits their own record in tblPersonen, found by
''' the ID held in Session("PersonID"). On the first request Page_Load reads the record and fills
''' the text boxes and the gender list. On a postback the save handler checks the page validators
''' and then writes every field back in one update, including a freshly hashed password. The cancel
''' handler redirects to this page, so the form is loaded again from the database. The date range
''' validator gets its bounds on every load, before any validation runs.
''' </summary>
Public Class Personenverwaltung
    Inherits System.Web.UI.Page

#Region " Vom Web Form Designer generierter Code "

    'Hinweis: Die folgende Prozedur ist für den Web Form Designer erforderlich.
    'Das Bearbeiten kann mit dem Web Form Designer erfolgen.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    ''' <summary>
    ''' Declared WithEvents, so assigning this field in Page_Init also attaches the Click handler
    ''' declared with Handles below.
    ''' </summary>
    Protected WithEvents lbtnÄnderungenSpeichern As System.Web.UI.WebControls.LinkButton
    Protected WithEvents lbtnAbbrechen As System.Web.UI.WebControls.LinkButton
    Protected WithEvents ddlGeschlecht As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtGeburtsdatum As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblGeburtsdatum As System.Web.UI.WebControls.Label
    Protected WithEvents txtOrt As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblOrt As System.Web.UI.WebControls.Label
    Protected WithEvents txtPLZ As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblPLZ As System.Web.UI.WebControls.Label
    Protected WithEvents txtWohnadresse As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblWohnadresse As System.Web.UI.WebControls.Label
    Protected WithEvents lblGeschlecht As System.Web.UI.WebControls.Label
    Protected WithEvents txtNachname As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblNachname As System.Web.UI.WebControls.Label
    Protected WithEvents txtVorname As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblVorname As System.Web.UI.WebControls.Label
    Protected WithEvents txtPasswortBestätigung As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblPasswortBestätigung As System.Web.UI.WebControls.Label
    Protected WithEvents txtPasswort As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblPasswort As System.Web.UI.WebControls.Label
    Protected WithEvents txtUsername As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblUsernamen As System.Web.UI.WebControls.Label
    Protected WithEvents CVGeschlecht As System.Web.UI.WebControls.CompareValidator
    Protected WithEvents RFVPasswortBestätigung As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVPasswort As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVGeburtsdatum As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVOrt As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVPLZ As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVWohnadresse As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVUsername As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVNachname As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RFVVorname As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents CVUsernamePasswort As System.Web.UI.WebControls.CompareValidator
    Protected WithEvents CVPasswortBestätigung As System.Web.UI.WebControls.CompareValidator
    Protected WithEvents CVPasswort As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents ValidationSummary1 As System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents lblUsername As System.Web.UI.WebControls.Label
    ''' <summary>
    ''' Its minimum and maximum are set in Page_Load on each request, not only on the first one.
    ''' </summary>
    Protected WithEvents RVDatum As System.Web.UI.WebControls.RangeValidator
    Protected WithEvents REVPLZZahl As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents REVNegativFlieskomma As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents REVGebDat As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator2 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator1 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator4 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator5 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator6 As System.Web.UI.WebControls.RegularExpressionValidator

    'Hinweis: Die folgende Platzhalterdeklaration ist für den Web Form Designer erforderlich.
    'Nicht löschen oder verschieben.
    Private designerPlaceholderDeclaration As System.Object

    ''' <summary>
    ''' Runs before Page_Load, so the save button and its Click wiring are already in place when
    ''' postback events are raised.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'Das nachstehende Tag ist für den Web Form Designer erforderlich.
        'Dieser Methodenaufruf darf nicht mit dem Code-Editor bearbeitet werden.
        InitializeComponent()
        ' Mono's page compiler leaves out controls whose ID holds an upper-case umlaut.
        lbtnÄnderungenSpeichern = FindControl("lbtnÄnderungenSpeichern")
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Remove(10, 9) keeps only the first ten characters of the current time. This assumes a
        ' 19-character text such as dd.MM.yyyy HH:mm:ss, so only dd.MM.yyyy is left. A shorter
        ' culture format would make Remove throw ArgumentOutOfRangeException.
        RVDatum.MaximumValue = Now.ToString.Remove(10, 9)
        RVDatum.MinimumValue = "01.01.1900"
        ' Fills the fields only on the first request, so values the user has typed are not
        ' overwritten by database values on a postback.
        If Page.IsPostBack = False Then


            ' CInt turns a missing session value into 0, and the query then searches for ID 0.
            ' When no row matches, the fields are left as rendered.
            Dim dtt As DataTable = DBCommand.Abfrage("select username,vorname,nachname,wohnadresse,PLZ,ort,geburtsdatum,geschlecht from tblPersonen  Where tblPersonen.ID =  '" & CInt(Session("PersonID")) & "'")
            If dtt.Rows.Count > 0 Then
                ' Columns are read by position, in the order of the select list. A DBNull in any
                ' column throws when it is converted to String for the Text property.
                txtUsername.Text = dtt.Rows(0).Item(0) : txtVorname.Text = dtt.Rows(0).Item(1) : txtNachname.Text = dtt.Rows(0).Item(2) : txtWohnadresse.Text = dtt.Rows(0).Item(3)
                ' SelectedValue must match one of the list's items; a stored gender that is not in
                ' the list makes ASP.NET throw.
                txtPLZ.Text = dtt.Rows(0).Item(4) : txtOrt.Text = dtt.Rows(0).Item(5) : txtGeburtsdatum.Text = dtt.Rows(0).Item(6) : ddlGeschlecht.SelectedValue = dtt.Rows(0).Item(7)
            End If

        End If

    End Sub

    Private Sub lbtnÄnderungenSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnÄnderungenSpeichern.Click
        ' Checks the server-side result of all validators, so input the browser did not check is
        ' still rejected here.
        If Not Page.IsValid Then Exit Sub
        ' Single quotes in text fields are doubled before they are put into the SQL. The password
        ' column is always overwritten with PasswortHash of the current username and password
        ' entries. The WHERE clause needs both the session ID and the entered username to match,
        ' so a changed username targets no row.
        If DBCommand.AktionsAbfrage("update tblPersonen set passwort = '" & DBCommand.PasswortHash(txtUsername.Text, txtPasswort.Text) & "',vorname = '" & Replace(txtVorname.Text, "'", "''") & "',nachname = '" & Replace(txtNachname.Text, "'", "''") & _
                                        "',wohnadresse = '" & Replace(txtWohnadresse.Text, "'", "''") & "',PLZ = '" & Replace(txtPLZ.Text, "'", "''") & "',ort = '" & Replace(txtOrt.Text, "'", "''") & "',geburtsdatum = '" & Replace(txtGeburtsdatum.Text, "'", "''") & _
                                        "',geschlecht = '" & Replace(ddlGeschlecht.SelectedValue, "'", "''") & "' Where tblPersonen.ID =  '" & CInt(Session("PersonID")) & "' and username = '" & Replace(txtUsername.Text, "'", "''") & "'") = True Then

            ' The alert script is written into the response ahead of the page markup and runs when
            ' the browser loads it.
            Response.Write("<script>alert('Änderungen wurde gespeichert.')</script>")
            ' Hides the save button once the update has succeeded, so the same form cannot be
            ' submitted again from this response.
            lbtnÄnderungenSpeichern.Visible = False
        Else

            Response.Write("<script>alert('Registrierung fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
        End If

    End Sub

    Private Sub lbtnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAbbrechen.Click
        ' The redirect leads to a fresh request without a postback, so Page_Load reloads the
        ' stored values and drops unsaved edits.
        Response.Redirect("Personenverwaltung.aspx")
    End Sub

    Private Sub lblUsername_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        ' Builds the heading text from the session name plus "´s" each time the label loads.
        lblUsername.Text = CStr(Session("Name")) & "´s"
    End Sub
End Class
