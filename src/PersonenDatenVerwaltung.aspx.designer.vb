Option Strict On
Option Explicit On


Partial Public Class PersonenDatenVerwaltung

    '''<summary>
    '''lbtnVerwalten Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lbtnVerwalten As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''lbtnBewerbungLöschen Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lbtnBewerbungLöschen As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''lbtnAngeboteSuchen Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lbtnAngeboteSuchen As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbtnLogOut Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lbtnLogOut As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Panel1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents Panel1 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lblUsername Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblUsername As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblVonJob Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblVonJob As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAngeboteges Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblAngeboteges As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAnzJob Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblAnzJob As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAngPra Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration von der Designer-Datei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents lblAngPra As Global.System.Web.UI.WebControls.Label
End Class
