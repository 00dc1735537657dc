''' <summary>
''' Shows the cover letter and personal details of one application, for either a job or an
''' internship depending on the offer type held in session.
''' </summary>
Public Class BewerbungSehen
    Inherits System.Web.UI.Page

#Region " Vom Web Form-Designer generierter Code "

    'Dieser Aufruf ist für den Web Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents dgrBewerbung As System.Web.UI.WebControls.DataGrid
    Protected WithEvents dgrBewerber As System.Web.UI.WebControls.DataGrid
    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm

    'HINWEIS: Die folgende Platzhalterdeklaration ist für den Web Form-Designer erforderlich.
    'Nicht löschen oder verschieben.
    Private designerPlaceholderDeclaration As System.Object

    'HINWEIS: Die folgende Prozedur ist für den Web Form-Designer erforderlich.
    'Das Bearbeiten kann mit dem Web Form-Designer erfolgen.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: Diese Methode ist für die Unterstützung des Web Form-Designers erforderlich
        'Der Code innerhalb dieser Prozedur kann mit dem Code-Editor geändert werden.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only "Job" and "Praktikum" are handled; a missing or other value binds nothing and the
        ' grid stays empty.
        If CType(Session("Angebot"), String) = "Job" Then
            ' The join on the job offer means a row appears only when the application belongs to
            ' the job in session. A missing session ID converts to 0. Style 104 formats the birth
            ' date as dd.mm.yyyy.
            Dim dtgBewerber As DataTable = DBCommand.Abfrage("SELECT tblBewerbungen.bewerbungsText AS Bewerbungstext, tblPersonen.vorname AS Vorname, tblPersonen.nachname AS Nachname, tblPersonen.wohnadresse AS Adresse, tblPersonen.PLZ AS PLZ, tblPersonen.ort AS Ort, tblPersonen.geschlecht AS Geschlecht, convert(varchar(25),tblPersonen.geburtsdatum,(104)) AS GebDat FROM tblBewerbungen INNER JOIN tblJobangebote ON tblBewerbungen.jobID = tblJobangebote.ID INNER JOIN tblPersonen ON tblBewerbungen.personenID = tblPersonen.ID where tblBewerbungen.ID = '" & CType(Session("BewID"), Integer) & "' and  tblJobangebote.ID = '" & CType(Session("JobID"), Integer) & "'")
            ' The column aliases in the query are the field names the grid binds to.
            dgrBewerber.DataSource = dtgBewerber
            dgrBewerber.DataBind()
        ElseIf CType(Session("Angebot"), String) = "Praktikum" Then
            ' Same query as for jobs, but it joins through praktikumID and checks the internship
            ' ID from session.
            Dim dtgBewerber As DataTable = DBCommand.Abfrage("SELECT tblBewerbungen.bewerbungsText AS Bewerbungstext, tblPersonen.vorname AS Vorname, tblPersonen.nachname AS Nachname, tblPersonen.wohnadresse AS Adresse, tblPersonen.PLZ AS PLZ, tblPersonen.ort AS Ort, tblPersonen.geschlecht AS Geschlecht, convert(varchar(25),tblPersonen.geburtsdatum,(104)) AS GebDat FROM tblBewerbungen INNER JOIN tblPraktikumsangebote ON tblBewerbungen.praktikumID = tblPraktikumsangebote.ID INNER JOIN tblPersonen ON tblBewerbungen.personenID = tblPersonen.ID where tblBewerbungen.ID = '" & CType(Session("BewID"), Integer) & "' and  tblPraktikumsangebote.ID = '" & CType(Session("PraktikumID"), Integer) & "'")
            dgrBewerber.DataSource = dtgBewerber
            dgrBewerber.DataBind()

        End If

    End Sub

End Class
