<%@ Page Inherits="Job2GoRenvania.Firmenverwaltung" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Firmenverwaltung</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> <asp:Label id="Label1" runat="server">Firmenverwaltung</asp:Label></h1>
<asp:Panel id="Panel1" runat="server">
  <asp:Label id="lblVonJob" runat="server">Von</asp:Label>
  <asp:Label id="lblAngeboteges" runat="server" />
  <asp:Label id="lblAnzJob" runat="server" />
  <asp:Label id="lblAngPra" runat="server" />
</asp:Panel>
<p>
  <asp:LinkButton id="lbtnVerwalten" runat="server">Verwalten</asp:LinkButton> |
  <asp:LinkButton id="lbtnAngebot" runat="server">Angebot hinzufügen</asp:LinkButton> |
  <asp:LinkButton id="lbntAngebotLöschen" runat="server">Angebote löschen</asp:LinkButton> |
  <asp:LinkButton id="lbtnAuswerten" runat="server">Auswerten</asp:LinkButton> |
  <asp:LinkButton id="lbtnBeenden" runat="server">Beenden</asp:LinkButton>
</p>
</form>
</body>
</html>
