''' <summary>
''' Lets a company add either a job offer or an internship offer. The two radio buttons switch which
''' input fields and validators are active. Page_Load sets the bounds of the date range validator on
''' every request. The add button checks the text length, then builds an INSERT into tblJobangebote
''' or tblPraktikumsangebote using the company id from Session("FirmaID") and runs it through
''' DBCommand.AktionsAbfrage. The outcome is reported with alert and window.close scripts written
''' into the response, and empty optional fields travel to SQL as a "&lt;NULL&gt;" marker.
''' </summary>
Public Class FirmenJobangebote
    Inherits System.Web.UI.Page

#Region " Vom Web Form-Designer generierter Code "

    'Der Web Form-Designer benötigt den folgenden Aufruf.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents txtGültigVon As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtGültigBis As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblGültigVon As System.Web.UI.WebControls.Label
    Protected WithEvents lblGültigBis As System.Web.UI.WebControls.Label
    Protected WithEvents lblAnzahl As System.Web.UI.WebControls.Label
    Protected WithEvents txtAnzahl As System.Web.UI.WebControls.TextBox
    Protected WithEvents RFVAngebotsTextPraktikum As System.Web.UI.WebControls.RequiredFieldValidator
    ''' <summary>
    ''' RFVPlätze and RVMinPlätze are switched on and off by the radio button handlers, so the place
    ''' count is only validated for internship offers.
    ''' </summary>
    Protected WithEvents RFVPlätze As System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents RVMinPlätze As System.Web.UI.WebControls.RangeValidator
    Protected WithEvents ValidationSummary1 As System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents txtGehalt As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblGehalt As System.Web.UI.WebControls.Label
    Protected WithEvents optPraktikumsplatz As System.Web.UI.WebControls.RadioButton
    Protected WithEvents optJobangebot As System.Web.UI.WebControls.RadioButton
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents REVGebDat As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents Regularexpressionvalidator1 As System.Web.UI.WebControls.RegularExpressionValidator
    ''' <summary>
    ''' Its minimum and maximum are not fixed in markup; Page_Load reassigns both on every request.
    ''' </summary>
    Protected WithEvents RVDatumVon As System.Web.UI.WebControls.RangeValidator
    Protected WithEvents txtAngebotstext As System.Web.UI.WebControls.TextBox
    Protected WithEvents lblBewerbungstext As System.Web.UI.WebControls.Label
    Protected WithEvents lblZeichen As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents lblHinzufügen As System.Web.UI.WebControls.Button
    Protected WithEvents Label4 As System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents RegularExpressionValidator3 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator4 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator5 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator6 As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents REVNegativFlieskomma As System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents RegularExpressionValidator7 As System.Web.UI.WebControls.RegularExpressionValidator

    'Die folgende Platzhalterdeklaration ist für den Web Form-Designer erforderlich.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Der Code in dieser Methode wird vom Web Form-Designer benötigt.
        'Der Code kann mit dem Code-Editor nicht bearbeitet werden.
        InitializeComponent()
    End Sub

#End Region


    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps only the first 10 characters of the current date-time string. For a 19-character
        ' "dd.MM.yyyy HH:mm:ss" string, Remove(10, 9) leaves "dd.MM.yyyy". If the string is
        ' shorter than 19 characters, Remove throws.
        RVDatumVon.MaximumValue = Now.ToString.Remove(10, 9)
        ' Lower bound, in the same day.month.year form as the upper bound.
        RVDatumVon.MinimumValue = "01.01.1900"
    End Sub

    Private Sub lbtnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Response.Redirect ends the current response by default, so nothing after it runs.
        Response.Redirect("FirmenVerwaltung.aspx")
    End Sub

    ''' <summary>
    ''' Reacts only when the button becomes checked, so the handler of the button that was turned
    ''' off changes nothing. Disabling the count validators stops an empty or out-of-range count
    ''' from blocking a job offer.
    ''' </summary>
    Private Sub optJobangebot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJobangebot.CheckedChanged
        'Habe einen Jobangebot ausgewählt
        If optJobangebot.Checked = True Then
            txtGehalt.Enabled = True
            lblGehalt.Enabled = True
            lblAnzahl.Enabled = False
            txtAnzahl.Enabled = False
            RFVPlätze.Enabled = False
            RVMinPlätze.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the job offer handler: enables the place count and its validators and disables
    ''' salary, which the internship INSERT never reads.
    ''' </summary>
    Private Sub optPraktikumsplatz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPraktikumsplatz.CheckedChanged
        'Habe einen Praktikumsplatz ausgewählt
        If optPraktikumsplatz.Checked = True Then
            txtGehalt.Enabled = False
            lblGehalt.Enabled = False
            lblAnzahl.Enabled = True
            txtAnzahl.Enabled = True
            RFVPlätze.Enabled = True
            RVMinPlätze.Enabled = True
        End If
    End Sub

    Private Sub lblHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHinzufügen.Click

        ' A server-side limit checked before any SQL is built. Exactly 1000 characters passes;
        ' 1001 shows the alert and saves nothing.
        If txtAngebotstext.Text.Length > 1000 Then
            Response.Write("<script>alert('Bewerbungstext maximal 1000 Zeichen!');</script>")
            Exit Sub
        End If


        'Wenn Radiobutton bei Jobangebot angekreuzt
        If optJobangebot.Checked = True Then
            Dim bis As String
            Dim von As String
            Dim gehalt As String

            If txtGehalt.Text = "" Then
                ' The "<NULL>" marker is turned back into NULL by NULLIF in the SQL. A user who
                ' literally types "<NULL>" therefore also stores NULL.
                gehalt = "<NULL>"
            Else
                gehalt = txtGehalt.Text
            End If

            If txtGültigVon.Text = "" Then
                von = "<NULL>"
            Else
                von = txtGültigVon.Text
            End If

            If txtGültigBis.Text = "" Then
                bis = "<NULL>"
            Else
                bis = txtGültigBis.Text
            End If

            'Insert jobangebote
            Dim sqlstr As String = "Insert into tblJobangebote (firmenID,angebotsText,gehalt,gültig_von,gültig_bis) values ('" & CInt(Session.Item("FirmaID")) & "' ,'" & txtAngebotstext.Text.Replace("'", "''") & "',NULLIF('" & gehalt.Replace("'", "''") & "', '<NULL>'), NULLIF('" & von.Replace("'", "''") & "', '<NULL>') , NULLIF('" & bis.Replace("'", "''") & "', '<NULL>') )"


            ' AktionsAbfrage runs the statement built above, and only its Boolean result is used.
            ' Every value is placed in single quotes with embedded quotes doubled, so O'Neil
            ' becomes O''Neil. firmenID comes from CInt of the session value, which gives 0 when
            ' the session item is Nothing.
            If DBCommand.AktionsAbfrage(sqlstr) = True Then
                Response.Write("<script>alert('Jobangebot gespeichert.')</script>")
                ' The scripts run in the browser after the response arrives, so the fields cleared
                ' below only matter if the window stays open.
                Response.Write("<script>window.close();</script>")
                txtAngebotstext.Text = ""
                txtGültigVon.Text = ""
                txtGültigBis.Text = ""
                txtGehalt.Text = ""
            Else
                Response.Write("<script>alert('Speichern fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
            End If

        ElseIf optPraktikumsplatz.Checked = True Then

            Dim bis As String
            Dim von As String
            Dim anzahl As String
            ' The count is inserted as a quoted string without NULLIF. An empty count only reaches
            ' the database when RFVPlätze is not enforcing it.
            anzahl = txtAnzahl.Text
            If txtGültigVon.Text = "" Then
                von = "<NULL>"
            Else
                von = txtGültigVon.Text
            End If

            If txtGültigBis.Text = "" Then
                bis = "<NULL>"
            Else
                bis = txtGültigBis.Text
            End If

            ' Unlike the job branch, firmenID here uses CStr of the session value, which yields an
            ' empty string when the item is Nothing.
            Dim sqlstr As String = "Insert into tblPraktikumsangebote (firmenID,angebotsText,anzahlPraktikumspl,gültig_von,gültig_bis) values ('" & CStr(Session.Item("FirmaID")) & "',  '" & txtAngebotstext.Text.Replace("'", "''") & "' ,'" & anzahl.Replace("'", "''") & "', NULLIF('" & von.Replace("'", "''") & "', '<NULL>') ,NULLIF('" & bis.Replace("'", "''") & "', '<NULL>')) "


            If DBCommand.AktionsAbfrage(sqlstr) = True Then
                Response.Write("<script>alert('Praktikumsangebot gespeichert.')</script>")
                Response.Write("<script>window.close();</script>")
                txtAngebotstext.Text = ""
                txtAnzahl.Text = ""
                txtGültigVon.Text = ""
                txtGültigBis.Text = ""
                Response.Write("<script>window.close();</script>")
            Else
                ' Shown whenever AktionsAbfrage returns False; the entered values stay in the
                ' fields so the user can retry.
                Response.Write("<script>alert('Speichern fehlgeschlagen.Bitte nochmal versuchen. Unterlassen Sie Sonderzeichen wie hochkomma oder > < .')</script>")
            End If

        End If

    End Sub


End Class
