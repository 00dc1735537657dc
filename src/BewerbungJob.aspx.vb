' Lets the person in Session("PersonID") write and save an application for the offer held in
' session, and refuses a second application for the same offer. Session("Angebot") picks the offer
' kind, and Session("JobID") or Session("PraktikumID") picks the offer. Page_Load looks for an
' existing row in tblBewerbungen and, if it finds one, locks the text box and hides the save
' button and labels. btnSpeichern_Click checks the length, inserts the row and closes the window
' with a script.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Public Class BewerbungJob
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
    ''' No IsPostBack check, so the duplicate lookup reruns on each request, including the save
    ''' postback, where it runs before btnSpeichern_Click.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Session("Angebot") = "Job" Then
            Dim dtbJobBewerbung As DataTable
            Dim str As String
            ' Both IDs pass through CInt, so an unset session value becomes 0 and a non-numeric
            ' one throws before the query runs.
            str = "select jobID from tblBewerbungen where jobID = '" & CInt(Session("JobID")) & "' and  personenID = '" & CInt(Session("PersonID")) & "'"
            dtbJobBewerbung = DBCommand.Abfrage(str)
            ' One existing row is enough: the text box then shows the notice instead of editable
            ' text and the save button disappears, leaving the page with no way to save.
            If dtbJobBewerbung.Rows.Count <> 0 Then
                txtBewerbungstext.Text = "Es ist schon eine Bewerbung für dieses Jobangebot vorhanden!"
                txtBewerbungstext.Enabled = False
                btnSpeichern.Visible = False
                lblBeschreibung.Visible = False
                lblBeschreibung1.Visible = False
            End If
        ElseIf Session("Angebot") = "Praktikum" Then
            Dim dtbPraktikumBewerbung As DataTable
            Dim str As String
            str = "select praktikumID from tblBewerbungen where praktikumID = '" & CInt(Session("PraktikumID")) & "' and  personenID = '" & CInt(Session("PersonID")) & "'"
            dtbPraktikumBewerbung = DBCommand.Abfrage(str)
            If dtbPraktikumBewerbung.Rows.Count <> 0 Then
                txtBewerbungstext.Text = "Es ist schon eine Bewerbung für dieses Praktikumsangebot vorhanden!"
                txtBewerbungstext.Enabled = False
                btnSpeichern.Visible = False
                lblBeschreibung.Visible = False
                lblBeschreibung1.Visible = False
            End If
        End If
    End Sub

    Private Sub lblUsername_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblZurückSuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Response.Redirect("PersonenAngebotSuche.aspx")
    End Sub

    Private Sub lbtnZurück_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Response.Redirect("Personenverwaltung.aspx")
    End Sub

    Private Sub btnSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeichern.Click
        ' The check rejects more than 1000 characters, so the longest text it accepts is 1000
        ' characters.
        If txtBewerbungstext.Text.Length > 1000 Then
            ' Only an alert is written and the handler ends, so nothing is stored and the entered
            ' text stays in the box for shortening.
            Response.Write("<script>alert('Bewerbungstext maximal 1000 Zeichen!');</script>")
            Exit Sub
        End If


        If Session("Angebot") = "Job" Then
            ' Each apostrophe in the text is doubled so it stays inside the SQL literal, e.g. it's
            ' becomes it''s. The IDs here go in through CStr unchanged, unlike the Praktikum
            ' branch, which converts them with CInt.
            If DBCommand.AktionsAbfrage("Insert into tblBewerbungen (jobID,personenID,bewerbungsText) values ('" & CStr(Session("JobID")) & "', '" & CStr(Session("PersonID")) & "', '" & Replace(txtBewerbungstext.Text, "'", "''") & "') ") = True Then
                Response.Write("<script>alert('Jobbewerbung gespeichert.');</script>")
                ' Written after the alert script, so the window closes once the user dismisses the
                ' message.
                Response.Write("<script>window.close();</script>")
            Else
                Response.Write("<script>alert('Registrierung fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
            End If

        ElseIf Session("Angebot") = "Praktikum" Then
            If DBCommand.AktionsAbfrage("INSERT INTO tblBewerbungen (praktikumID, personenID, bewerbungsText) VALUES ('" & CInt(Session("PraktikumID")) & "', '" & CInt(Session("PersonID")) & "', '" & Replace(txtBewerbungstext.Text, "'", "''") & "') ") = True Then
                Response.Write("<script>alert('Praktikumsbewerbung gespeichert.')</script>")
                Response.Write("<script>window.close();</script>")
            Else
                Response.Write("<script>alert('Registrierung fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
            End If

        End If

    End Sub

End Class
