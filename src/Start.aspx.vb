Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Web

Public Class Start
    Inherits System.Web.UI.Page

    Protected WithEvents btnRegistrieren As Global.System.Web.UI.WebControls.Button
    Protected WithEvents SqlDataAdapter1 As Global.System.Data.SqlClient.SqlDataAdapter
    Protected WithEvents SqlSelectCommand1 As Global.System.Data.SqlClient.SqlCommand
    Protected WithEvents SqlConnection1 As Global.System.Data.SqlClient.SqlConnection
    Protected WithEvents rbtFirma As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents ValidationSummary1 As Global.System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents lblPasswort As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblUsername As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtUsername As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents CVPasswort As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RFVUsername As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents txtPasswort As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents panLogIn As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents btnLogIn As Global.System.Web.UI.WebControls.Button
    Protected WithEvents rbtPerson As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents RFVPasswort As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents REVUsernameSonderzeichenFirma As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator3 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    'Platzhalterdeklaration für den Web Form-Designer.
    Private designerPlaceholderDeclaration As System.Object

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Der Designer erfordert diesen Methodenaufruf.
        'Nicht mit dem Code-Editor löschen.
        InitializeComponent()
    End Sub

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Sends the user to the registration page without validation or session changes.
    ''' </summary>
    Private Sub btnRegistrieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrieren.Click
        Response.Redirect("Registrierung.aspx")
    End Sub


    ''' <summary>
    ''' Handles login for whichever account type is selected. Unknown usernames and wrong passwords
    ''' are counted in session state that is shared by both account types. Three misses of either
    ''' kind send the browser to ErrorLogIn.htm, and the third wrong password in a row for the same
    ''' username deactivates that account. A successful login stores the row's ID and the name in
    ''' session and redirects, which ends the response, so the counter checks below never run.
    ''' </summary>
    Private Sub btnLogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogIn.Click
        If rbtFirma.Checked = False And rbtPerson.Checked = False Then
            Response.Write("<script>alert('Wählen Sie `Person´ aus um nach Angebote zu suchen und `Firma´ um Angebote anzubieten!')</script>")
        Else
            If rbtFirma.Checked = True Then
                ' Only active rows (inaktiv = 0) match, so a deactivated username is reported as
                ' not registered and counts toward NonUser. Apostrophes are doubled so the name
                ' stays inside the SQL string literal.
                Dim Rows As DataTable = DBCommand.Abfrage("Select ID from tblFirmen where tblFirmen.username = '" & Replace(txtUsername.Text, "'", "''") & "' and tblFirmen.inaktiv = 0 ")
                If Rows.Rows.Count = 0 Then
                    Response.Write("<script>alert('Dieser Username ist nicht Registriert!')</script>")
                    ' CInt of a missing session value gives 0, so the first unknown name yields 1
                    ' and the third yields the limit of 3.
                    Session("NonUser") = CInt(Session("NonUser")) + 1
                Else
                    ' An empty password is rejected here before any query, and no counter changes.
                    If txtPasswort.Text = "" Then
                        Response.Write("<script>alert('Sie müssen ein Passwort eingegeben!')</script>")
                    Else
                        ' The stored column is compared against DBCommand.PasswortHash of the
                        ' username and password, not against the plain text. This query does not
                        ' filter on inaktiv, but it is reached only after the active-user query
                        ' above has found a row.
                        Dim Rows2 As DataTable = DBCommand.Abfrage("Select ID from tblFirmen where tblFirmen.username = '" & Replace(txtUsername.Text, "'", "''") & "' and tblFirmen.passwort = '" & DBCommand.PasswortHash(txtUsername.Text, txtPasswort.Text) & "'")
                        If Rows2.Rows.Count = 0 Then
                            Response.Write("<script>alert('Sie haben ein Falsches Passwort eingegeben!')</script>")
                            ' 1Name, 2Name and 3Name hold the current, previous and pre-previous
                            ' failing username. Trace for "max" on a fresh session: on the first
                            ' failure 2Name is empty, so AlleVersuch becomes 1 and 2Name becomes
                            ' "max". On the second, 1Name equals 2Name, so Zähler becomes 2; 3Name
                            ' is still empty, so AlleVersuch becomes 2, then 3Name becomes "max".
                            ' On the third, all three match and the account is deactivated.
                            Session("1Name") = txtUsername.Text

                            If CStr(Session("1Name")) = CStr(Session("2Name")) Then
                                Session("Zähler") = 2
                                If CStr(Session("2Name")) = CStr(Session("3Name")) Then
                                    If DBCommand.AktionsAbfrage("update tblFirmen set inaktiv = 1 where tblFirmen.username = '" & Replace(CStr(Session("3Name")), "'", "''") & "'") Then
                                        Response.Write("<script>window.alert('Dieser Username wurde nach der 3. falschen eingabe des Passwortes deaktiviert. Wenden Sie sich an das JOB 2 GO Team oder Registrieren Sie sich neu.')</script>")
                                        Response.Flush()
                                    End If
                                    ' After a deactivation every counter is cleared, so
                                    ' AlleVersuch is 0 and the redirect below does not fire. The
                                    ' later assignment of 2Name still runs after this reset, so
                                    ' the next failure for that name starts again at the second
                                    ' step.
                                    Session("Zähler") = 0
                                    Session("1Name") = ""
                                    Session("2Name") = ""
                                    Session("3Name") = ""
                                    Session("AlleVersuch") = 0
                                    Session("NonUser") = 0
                                Else
                                    Session("AlleVersuch") = CInt(Session("AlleVersuch")) + 1
                                End If
                            Else
                                ' A username different from the previous failure still counts as
                                ' an attempt, so three failures under three names also reach the
                                ' limit of 3.
                                Session("AlleVersuch") = CInt(Session("AlleVersuch")) + 1
                            End If
                            Session("2Name") = txtUsername.Text

                            ' Zähler stays 2 until a deactivation clears it, so once two equal
                            ' names have failed, every later failure copies its name into 3Name.
                            If CInt(Session("Zähler")) = 2 Then

                                Session("3Name") = txtUsername.Text
                            End If
                        Else
                            ' Rows is the active-user query, and it has at least one row in this
                            ' branch, so Rows(0) exists.
                            Session("FirmaID") = Rows.Rows(0).Item(0)
                            Session("Name") = txtUsername.Text
                            Response.Redirect("FirmenVerwaltung.aspx")
                        End If
                    End If
                End If
                ' Both limits use >= 3 and are checked after every outcome that does not redirect,
                ' including the empty-password alert.
                If CInt(Session("AlleVersuch")) >= 3 Then
                    Response.Redirect("ErrorLogIn.htm")
                End If
                If CInt(Session("NonUser")) >= 3 Then
                    Response.Redirect("ErrorLogIn.htm")
                End If
            ElseIf rbtPerson.Checked = True Then
                ' Runs the same sequence as the company branch against tblPersonen with the same
                ' session keys, so failures in one branch count toward the other's limits.
                Dim Rows As DataTable = DBCommand.Abfrage("Select ID from tblPersonen where tblPersonen.username = '" & Replace(txtUsername.Text, "'", "''") & "' and tblPersonen.inaktiv = 0 ")
                If Rows.Rows.Count = 0 Then
                    Response.Write("<script>alert('Dieser Username ist nicht Registriert!')</script>")
                    Session("NonUser") = CInt(Session("NonUser")) + 1
                Else
                    ' Unlike the company branch, an empty password is not rejected first; it is
                    ' hashed and compared like any other.
                    Dim Rows2 As DataTable = DBCommand.Abfrage("Select ID from tblPersonen where tblPersonen.username = '" & Replace(txtUsername.Text, "'", "''") & "' and tblPersonen.passwort = '" & DBCommand.PasswortHash(txtUsername.Text, txtPasswort.Text) & "'")
                    If Rows2.Rows.Count = 0 Then
                        Response.Write("<script>alert('Sie haben ein Falsches Passwort eingegeben!')</script>")
                        Session("1Name") = txtUsername.Text

                        If CStr(Session("1Name")) = CStr(Session("2Name")) Then
                            Session("Zähler") = 2
                            If CStr(Session("2Name")) = CStr(Session("3Name")) Then
                                If DBCommand.AktionsAbfrage("update tblPersonen set inaktiv = 1 where tblPersonen.username = '" & Replace(CStr(Session("3Name")), "'", "''") & "'") Then
                                    Response.Write("<script>window.alert('Dieser Username wurde nach der 3. falschen eingabe des Passwortes deaktiviert. Wenden Sie sich an das JOB 2 GO Team oder Registrieren Sie sich neu.')</script>")
                                    Response.Flush()
                                End If
                                Session("Zähler") = 0
                                Session("1Name") = ""
                                Session("2Name") = ""
                                Session("3Name") = ""
                                Session("AlleVersuch") = 0
                                Session("NonUser") = 0
                            Else
                                Session("AlleVersuch") = CInt(Session("AlleVersuch")) + 1
                            End If
                        Else
                            Session("AlleVersuch") = CInt(Session("AlleVersuch")) + 1
                        End If
                        Session("2Name") = txtUsername.Text

                        If CInt(Session("Zähler")) = 2 Then
                            Session("3Name") = txtUsername.Text
                        End If
                    Else
                        ' Stores PersonID instead of FirmaID, while Name is set by both branches.
                        Session("PersonID") = Rows.Rows(0).Item(0)
                        Session("Name") = txtUsername.Text
                        Response.Redirect("Personenverwaltung.aspx")
                    End If
                End If
                If CInt(Session("AlleVersuch")) >= 3 Then
                    Response.Redirect("ErrorLogIn.htm")
                End If
                If CInt(Session("NonUser")) >= 3 Then
                    Response.Redirect("ErrorLogIn.htm")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enables the login inputs and button when the company option becomes checked; nothing in this
    ''' class disables them again.
    ''' </summary>
    Private Sub rbtFirma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtFirma.CheckedChanged
        If rbtFirma.Checked = True Then
            txtUsername.Enabled = True
            txtPasswort.Enabled = True
            btnLogIn.Enabled = True
            lblUsername.Enabled = True
            lblPasswort.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Does the same enabling for the person option, so either choice makes login possible.
    ''' </summary>
    Private Sub rbtPerson_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPerson.CheckedChanged
        If rbtPerson.Checked = True Then
            txtUsername.Enabled = True
            txtPasswort.Enabled = True
            btnLogIn.Enabled = True
            lblUsername.Enabled = True
            lblPasswort.Enabled = True
        End If
    End Sub


End Class
