<%@ Page Inherits="Job2GoRenvania.PersonenDatenVerwaltung" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Personenverwaltung</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> <asp:Label id="Label1" runat="server">Personenverwaltung</asp:Label></h1>
<asp:Panel id="Panel1" runat="server">
  <asp:Label id="lblVonJob" runat="server">Von</asp:Label>
  <asp:Label id="lblAngeboteges" runat="server" />
  <asp:Label id="lblAnzJob" runat="server" />
  <asp:Label id="lblAngPra" runat="server" />
</asp:Panel>
<p>
  <asp:LinkButton id="lbtnVerwalten" runat="server">Verwalten</asp:LinkButton> |
  <asp:LinkButton id="lbtnAngeboteSuchen" runat="server">Angebote suchen</asp:LinkButton> |
  <asp:LinkButton id="lbtnBewerbungLöschen" runat="server">Bewerbung löschen</asp:LinkButton> |
  <asp:LinkButton id="lbtnLogOut" runat="server">Log Out</asp:LinkButton>
</p>
</form>
</body>
</html>
