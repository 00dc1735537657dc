<%@ Page Inherits="Job2GoRenvania.PersonenJobSuche" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Angebote suchen</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> <asp:Label id="Label1" runat="server">Angebotssuche</asp:Label></h1>
<asp:RadioButton id="optJobangebot" runat="server" GroupName="Angebot" Text="Jobangebote" Checked="True" AutoPostBack="True" />
<asp:RadioButton id="optPraktikumsplatz" runat="server" GroupName="Angebot" Text="Praktikumsplätze" AutoPostBack="True" />
<table>
<tr><td><asp:Label id="lblSuchtext" runat="server">Suchtext</asp:Label></td><td><asp:TextBox id="txtSuchtext" runat="server" /></td></tr>
<tr><td><asp:Label id="lblBranche" runat="server">Branche</asp:Label></td><td><asp:ListBox id="lbBranche" runat="server" Rows="5" /></td></tr>
</table>
<asp:LinkButton id="lbtnSuchen" runat="server">Suchen</asp:LinkButton> |
<asp:LinkButton id="lbtnAbbrechen" runat="server">Abbrechen</asp:LinkButton>
<asp:DataGrid id="dgrAngebote" runat="server" AllowPaging="True" PageSize="5">
  <Columns><asp:ButtonColumn CommandName="Show" Text="Anzeigen" ButtonType="PushButton" /></Columns>
</asp:DataGrid>
<asp:ValidationSummary id="ValidationSummary1" runat="server" />
</form>
</body>
</html>
