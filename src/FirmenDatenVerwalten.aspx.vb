Imports System.Data
Imports Job2GoRenvania.DBCommand
Public Class FirmenDatenVerwalten
    Inherits System.Web.UI.Page

#Region " Vom Web Form Designer generierter Code "

    'Dieser Aufruf ist für den Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'HINWEIS: Die folgende Platzhalterdeklaration ist für den Web Form-Designer erforderlich.
    'Nicht löschen oder verschieben.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Diese Methode wird vom Web Form-Designer benötigt.
        'Nehmen Sie keine Änderungen mit dem Code-Editor vor.
        InitializeComponent()
        ' Mono's page compiler leaves out controls whose ID holds an upper-case umlaut.
        lbtnÄnderungenSpeichern = FindControl("lbtnÄnderungenSpeichern")
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here

        If Page.IsPostBack = False Then
            Dim FirmenDetailAbfrage As DataTable = Abfrage("SELECT username,firmenname,firmenadresse,PLZ,ort,firmenbranchenID FROM tblFirmen  Where tblFirmen.ID =  '" & CInt(Session("FirmaID")) & "'")
            If FirmenDetailAbfrage.Rows.Count > 0 Then
                txtUsernameFirma.Text = CStr(FirmenDetailAbfrage.Rows(0)(0))
                txtFirmenname.Text = CStr(FirmenDetailAbfrage.Rows(0)(1))
                txtFirmenadresse.Text = CStr(FirmenDetailAbfrage.Rows(0)(2))
                txtPLZFirma.Text = CStr(FirmenDetailAbfrage.Rows(0)(3))
                txtOrtFirma.Text = CStr(FirmenDetailAbfrage.Rows(0)(4))
            End If


            Dim Firmenbranchen As DataTable = Abfrage("Select * from tblFirmenbranchen")


            ddlFirmenbranche.Items.Clear()

            Dim ddlValues As DataRow
            For Each ddlValues In Firmenbranchen.Rows


                Dim newListItemFB As New ListItem
                newListItemFB.Text = CStr(ddlValues.Item(1))
                newListItemFB.Value = CStr(ddlValues.Item(0))

                ddlFirmenbranche.Items.Add(newListItemFB)

            Next
            If FirmenDetailAbfrage.Rows.Count > 0 Then ddlFirmenbranche.SelectedValue = CStr(FirmenDetailAbfrage.Rows(0)(5))
        End If
    End Sub

    Private Sub lbtnÄnderungenSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnÄnderungenSpeichern.Click
        If Not Page.IsValid Then Exit Sub
        If AktionsAbfrage("update tblFirmen set passwort = '" & PasswortHash(txtUsernameFirma.Text, txtPasswortFirma.Text) & "', firmenname = '" & Replace(txtFirmenname.Text, "'", "''") & "', firmenadresse = '" & Replace(txtFirmenadresse.Text, "'", "''") & "', PLZ = '" & Replace(txtPLZFirma.Text, "'", "''") & "', ort = '" & Replace(txtOrtFirma.Text, "'", "''") & "', firmenbranchenID = '" & Replace(ddlFirmenbranche.SelectedValue, "'", "''") & "' Where tblFirmen.ID =  '" & CInt(Session("FirmaID")) & "' ") = True Then
            'Meldung wenn Daten verändert wurden.
            Response.Write("<script>alert('Änderungen wurde gespeichert.')</script>")
            lbtnÄnderungenSpeichern.Visible = False
        Else
            'Wenn was schief geht bzw sql falsch geschrieben, sende Meldung.
            Response.Write("<script>alert('Registrierung fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")

        End If
    End Sub

    Private Sub lbtnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbtnAbbrechen.Click
        Response.Redirect("FirmenVerwaltung.aspx")
    End Sub

    Private Sub lblUsername_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUsername.Load
        lblUsername.Text = CStr(Session("Name")) & "´s"
    End Sub
End Class
