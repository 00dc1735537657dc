<%@ Page Inherits="Job2GoRenvania.Personenverwaltung" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Persönliche Daten</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> Daten</h1>
<table>
<tr><td><asp:Label id="lblUsernamen" runat="server">Username</asp:Label></td><td><asp:TextBox id="txtUsername" runat="server" ReadOnly="True" /></td>
<td><asp:RequiredFieldValidator id="RFVUsername" runat="server" ControlToValidate="txtUsername" ErrorMessage="Username fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblPasswort" runat="server">Neues Passwort</asp:Label></td><td><asp:TextBox id="txtPasswort" runat="server" TextMode="Password" /></td>
<td><asp:RequiredFieldValidator id="RFVPasswort" runat="server" ControlToValidate="txtPasswort" ErrorMessage="Passwort fehlt.">*</asp:RequiredFieldValidator>
<asp:RegularExpressionValidator id="CVPasswort" runat="server" ControlToValidate="txtPasswort" ValidationExpression="\S{4,}" ErrorMessage="Das Passwort braucht mindestens 4 Zeichen ohne Leerzeichen.">*</asp:RegularExpressionValidator>
<asp:CompareValidator id="CVUsernamePasswort" runat="server" ControlToValidate="txtPasswort" ControlToCompare="txtUsername" Operator="NotEqual" ErrorMessage="Passwort und Username müssen verschieden sein.">*</asp:CompareValidator></td></tr>
<tr><td><asp:Label id="lblPasswortBestätigung" runat="server">Passwort bestätigen</asp:Label></td><td><asp:TextBox id="txtPasswortBestätigung" runat="server" TextMode="Password" /></td>
<td><asp:RequiredFieldValidator id="RFVPasswortBestätigung" runat="server" ControlToValidate="txtPasswortBestätigung" ErrorMessage="Passwortbestätigung fehlt.">*</asp:RequiredFieldValidator>
<asp:CompareValidator id="CVPasswortBestätigung" runat="server" ControlToValidate="txtPasswortBestätigung" ControlToCompare="txtPasswort" ErrorMessage="Die Passwörter stimmen nicht überein.">*</asp:CompareValidator></td></tr>
<tr><td><asp:Label id="lblVorname" runat="server">Vorname</asp:Label></td><td><asp:TextBox id="txtVorname" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVVorname" runat="server" ControlToValidate="txtVorname" ErrorMessage="Vorname fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblNachname" runat="server">Nachname</asp:Label></td><td><asp:TextBox id="txtNachname" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVNachname" runat="server" ControlToValidate="txtNachname" ErrorMessage="Nachname fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblGeschlecht" runat="server">Geschlecht</asp:Label></td>
<td><asp:DropDownList id="ddlGeschlecht" runat="server"><asp:ListItem Value="-">Bitte wählen</asp:ListItem><asp:ListItem>männlich</asp:ListItem><asp:ListItem>weiblich</asp:ListItem></asp:DropDownList></td>
<td><asp:CompareValidator id="CVGeschlecht" runat="server" ControlToValidate="ddlGeschlecht" ValueToCompare="-" Operator="NotEqual" ErrorMessage="Geschlecht wählen.">*</asp:CompareValidator></td></tr>
<tr><td><asp:Label id="lblWohnadresse" runat="server">Wohnadresse</asp:Label></td><td><asp:TextBox id="txtWohnadresse" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVWohnadresse" runat="server" ControlToValidate="txtWohnadresse" ErrorMessage="Wohnadresse fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblPLZ" runat="server">PLZ</asp:Label></td><td><asp:TextBox id="txtPLZ" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVPLZ" runat="server" ControlToValidate="txtPLZ" ErrorMessage="PLZ fehlt.">*</asp:RequiredFieldValidator>
<asp:RegularExpressionValidator id="REVPLZZahl" runat="server" ControlToValidate="txtPLZ" ValidationExpression="\d{4,5}" ErrorMessage="Die PLZ ist eine Zahl.">*</asp:RegularExpressionValidator></td></tr>
<tr><td><asp:Label id="lblOrt" runat="server">Ort</asp:Label></td><td><asp:TextBox id="txtOrt" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVOrt" runat="server" ControlToValidate="txtOrt" ErrorMessage="Ort fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblGeburtsdatum" runat="server">Geburtsdatum (tt.mm.jjjj)</asp:Label></td><td><asp:TextBox id="txtGeburtsdatum" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVGeburtsdatum" runat="server" ControlToValidate="txtGeburtsdatum" ErrorMessage="Geburtsdatum fehlt.">*</asp:RequiredFieldValidator>
<asp:RegularExpressionValidator id="REVGebDat" runat="server" ControlToValidate="txtGeburtsdatum" ValidationExpression="\d{2}\.\d{2}\.\d{4}" ErrorMessage="Geburtsdatum als tt.mm.jjjj.">*</asp:RegularExpressionValidator>
<asp:RangeValidator id="RVDatum" runat="server" ControlToValidate="txtGeburtsdatum" Type="Date" ErrorMessage="Das Geburtsdatum liegt nicht zwischen 01.01.1900 und heute.">*</asp:RangeValidator></td></tr>
</table>
<asp:LinkButton id="lbtnÄnderungenSpeichern" runat="server">Änderungen speichern</asp:LinkButton> |
<asp:LinkButton id="lbtnAbbrechen" runat="server" CausesValidation="False">Abbrechen</asp:LinkButton>
<asp:ValidationSummary id="ValidationSummary1" runat="server" />
</form>
</body>
</html>
