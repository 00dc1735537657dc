Option Strict On
Option Explicit On

Partial Public Class PersonRegistrierung

    '''<summary>
    '''rdbPerson-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents rdbPerson As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''rdbFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents rdbFirma As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''lblUsernamenFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblUsernamenFirma As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtUsernameFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtUsernameFirma As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPasswortFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblPasswortFirma As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPasswortFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtPasswortFirma As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPasswortBestätigungFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblPasswortBestätigungFirma As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPasswortBestätigungFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtPasswortBestätigungFirma As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblFirmenname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblFirmenname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFirmenname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtFirmenname As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblFirmenadresse-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblFirmenadresse As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFirmenadresse-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtFirmenadresse As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPLZFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblPLZFirma As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPLZFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtPLZFirma As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblOrtFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblOrtFirma As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtOrtFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtOrtFirma As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblFirmenbranche-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblFirmenbranche As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnRegistrieren-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents btnRegistrieren As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnAbbrechen-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents btnAbbrechen As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CVPasswortBestätigung-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVPasswortBestätigung As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''CVUsernamePasswort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVUsernamePasswort As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''RFVVorname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVVorname As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVNachname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVNachname As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVUsername-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVUsername As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVWohnadresse-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVWohnadresse As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVPLZ-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVPLZ As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVOrt-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVOrt As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVGeburtsdatum-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVGeburtsdatum As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVPasswort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVPasswort As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVPasswortBestätigung-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVPasswortBestätigung As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVUsernameFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVUsernameFirma As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVPasswortFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVPasswortFirma As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVPasswortBestätigungFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVPasswortBestätigungFirma As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVFirmenname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVFirmenname As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVFirmenadresse-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVFirmenadresse As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVPLZFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVPLZFirma As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RFVOrtFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RFVOrtFirma As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''REVPasswortFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents REVPasswortFirma As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''CVPasswortBestätigungFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVPasswortBestätigungFirma As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''CVUsernamePasswortFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVUsernamePasswortFirma As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''CVPasswort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVPasswort As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''CVGeschlecht-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVGeschlecht As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''CVFirmenbranche-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents CVFirmenbranche As Global.System.Web.UI.WebControls.CompareValidator

    '''<summary>
    '''ValidationSummaryRegistrierung-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents ValidationSummaryRegistrierung As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''ddlGeschlecht-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents ddlGeschlecht As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtGeburtsdatum-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtGeburtsdatum As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblGeburtsdatum-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblGeburtsdatum As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtOrt-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtOrt As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblOrt-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblOrt As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPLZ-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtPLZ As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPLZ-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblPLZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtWohnadresse-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtWohnadresse As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblWohnadresse-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblWohnadresse As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblGeschlecht-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblGeschlecht As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtNachname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtNachname As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblNachname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblNachname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtVorname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtVorname As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblVorname-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblVorname As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPasswortBestätigung-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtPasswortBestätigung As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPasswortBestätigung-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblPasswortBestätigung As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPasswort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtPasswort As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPasswort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblPasswort As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtUsername-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents txtUsername As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblUsernamen-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblUsernamen As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''REVGebDat-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents REVGebDat As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''btnWeiter-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents btnWeiter As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ddlFirmenbranche-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents ddlFirmenbranche As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''RVDatum-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RVDatum As Global.System.Web.UI.WebControls.RangeValidator

    '''<summary>
    '''REVPLZZahl-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents REVPLZZahl As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''REVPLZZahlFirma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents REVPLZZahlFirma As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''REVNegativFlieskomma-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents REVNegativFlieskomma As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator3 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator4-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator4 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator5-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator5 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator6-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator6 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator7-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator7 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator9-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator9 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator10-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator10 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator11-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator11 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator12-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator12 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator14-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator14 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um ein Feld zu ändern, verschieben Sie die Feldeklaration von der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents RegularExpressionValidator2 As Global.System.Web.UI.WebControls.RegularExpressionValidator

End Class
