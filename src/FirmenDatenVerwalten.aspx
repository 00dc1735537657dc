<%@ Page Inherits="Job2GoRenvania.FirmenDatenVerwalten" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Firmendaten</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> Firmendaten</h1>
<table>
<tr><td><asp:Label id="lblUsernamenFirma" runat="server">Username</asp:Label></td><td><asp:TextBox id="txtUsernameFirma" runat="server" ReadOnly="True" /></td>
<td><asp:RequiredFieldValidator id="RFVUsernameFirma" runat="server" ControlToValidate="txtUsernameFirma" ErrorMessage="Username fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblPasswortFirma" runat="server">Neues Passwort</asp:Label></td><td><asp:TextBox id="txtPasswortFirma" runat="server" TextMode="Password" /></td>
<td><asp:RequiredFieldValidator id="RFVPasswortFirma" runat="server" ControlToValidate="txtPasswortFirma" ErrorMessage="Passwort fehlt.">*</asp:RequiredFieldValidator>
<asp:RegularExpressionValidator id="REVPasswortFirma" runat="server" ControlToValidate="txtPasswortFirma" ValidationExpression="\S{4,}" ErrorMessage="Das Passwort braucht mindestens 4 Zeichen ohne Leerzeichen.">*</asp:RegularExpressionValidator>
<asp:CompareValidator id="CVUsernamePasswortFirma" runat="server" ControlToValidate="txtPasswortFirma" ControlToCompare="txtUsernameFirma" Operator="NotEqual" ErrorMessage="Passwort und Username müssen verschieden sein.">*</asp:CompareValidator></td></tr>
<tr><td><asp:Label id="lblPasswortBestätigungFirma" runat="server">Passwort bestätigen</asp:Label></td><td><asp:TextBox id="txtPasswortBestätigungFirma" runat="server" TextMode="Password" /></td>
<td><asp:RequiredFieldValidator id="RFVPasswortBestätigungFirma" runat="server" ControlToValidate="txtPasswortBestätigungFirma" ErrorMessage="Passwortbestätigung fehlt.">*</asp:RequiredFieldValidator>
<asp:CompareValidator id="CVPasswortBestätigungFirma" runat="server" ControlToValidate="txtPasswortBestätigungFirma" ControlToCompare="txtPasswortFirma" ErrorMessage="Die Passwörter stimmen nicht überein.">*</asp:CompareValidator></td></tr>
<tr><td><asp:Label id="lblFirmenname" runat="server">Firmenname</asp:Label></td><td><asp:TextBox id="txtFirmenname" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVFirmenname" runat="server" ControlToValidate="txtFirmenname" ErrorMessage="Firmenname fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblFirmenadresse" runat="server">Firmenadresse</asp:Label></td><td><asp:TextBox id="txtFirmenadresse" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVFirmenadresse" runat="server" ControlToValidate="txtFirmenadresse" ErrorMessage="Firmenadresse fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblPLZFirma" runat="server">PLZ</asp:Label></td><td><asp:TextBox id="txtPLZFirma" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVPLZFirma" runat="server" ControlToValidate="txtPLZFirma" ErrorMessage="PLZ fehlt.">*</asp:RequiredFieldValidator>
<asp:RegularExpressionValidator id="REVPLZZahl" runat="server" ControlToValidate="txtPLZFirma" ValidationExpression="\d{4,5}" ErrorMessage="Die PLZ ist eine Zahl.">*</asp:RegularExpressionValidator></td></tr>
<tr><td><asp:Label id="lblOrtFirma" runat="server">Ort</asp:Label></td><td><asp:TextBox id="txtOrtFirma" runat="server" /></td>
<td><asp:RequiredFieldValidator id="RFVOrtFirma" runat="server" ControlToValidate="txtOrtFirma" ErrorMessage="Ort fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblFirmenbranche" runat="server">Branche</asp:Label></td><td><asp:DropDownList id="ddlFirmenbranche" runat="server" /></td>
<td><asp:CompareValidator id="CVFirmenbranche" runat="server" ControlToValidate="ddlFirmenbranche" Operator="DataTypeCheck" Type="Integer" ErrorMessage="Branche wählen.">*</asp:CompareValidator></td></tr>
</table>
<asp:LinkButton id="lbtnÄnderungenSpeichern" runat="server">Änderungen speichern</asp:LinkButton> |
<asp:LinkButton id="lbtnAbbrechen" runat="server" CausesValidation="False">Abbrechen</asp:LinkButton>
<asp:ValidationSummary id="ValidationSummary1" runat="server" />
</form>
</body>
</html>
