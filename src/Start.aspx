<%@ Page Inherits="Job2GoRenvania.Start" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Log In</title></head>
<body>
<form id="Form1" runat="server">
  <asp:Panel id="Panel1" runat="server">
    <h1>JOB 2 GO</h1>
    <asp:RadioButton id="rbtPerson" runat="server" GroupName="Rolle" Text="Person" AutoPostBack="True" />
    <asp:RadioButton id="rbtFirma" runat="server" GroupName="Rolle" Text="Firma" AutoPostBack="True" />
  </asp:Panel>
  <asp:Panel id="panLogIn" runat="server">
    <asp:Label id="lblUsername" runat="server" Enabled="False">Username</asp:Label>
    <asp:TextBox id="txtUsername" runat="server" Enabled="False" />
    <asp:RequiredFieldValidator id="RFVUsername" runat="server" ControlToValidate="txtUsername" ErrorMessage="Username fehlt.">*</asp:RequiredFieldValidator>
    <asp:RegularExpressionValidator id="REVUsernameSonderzeichenFirma" runat="server" ControlToValidate="txtUsername" ValidationExpression="[^'<>]*" ErrorMessage="Keine Sonderzeichen im Username.">*</asp:RegularExpressionValidator>
    <br />
    <asp:Label id="lblPasswort" runat="server" Enabled="False">Passwort</asp:Label>
    <asp:TextBox id="txtPasswort" runat="server" TextMode="Password" Enabled="False" />
    <asp:RequiredFieldValidator id="RFVPasswort" runat="server" ControlToValidate="txtPasswort" ErrorMessage="Passwort fehlt.">*</asp:RequiredFieldValidator>
    <asp:RegularExpressionValidator id="CVPasswort" runat="server" ControlToValidate="txtPasswort" ValidationExpression="[^'<>]*" ErrorMessage="Keine Sonderzeichen im Passwort.">*</asp:RegularExpressionValidator>
    <br />
    <asp:Button id="btnLogIn" runat="server" Text="Log In" Enabled="False" />
    <asp:Button id="btnRegistrieren" runat="server" Text="Registrieren" CausesValidation="False" />
    <asp:ValidationSummary id="ValidationSummary1" runat="server" />
  </asp:Panel>
</form>
</body>
</html>
