<%@ Page Inherits="Job2GoRenvania.FirmenAngeboteLöschen" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Angebote löschen</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> <asp:Label id="Label1" runat="server">Angebote löschen</asp:Label></h1>
<asp:Label id="lblAngebote" runat="server">Angebote:</asp:Label>
<asp:RadioButton id="optJobangebot" runat="server" GroupName="Angebot" Text="Jobangebote" AutoPostBack="True" />
<asp:RadioButton id="optPraktikumsplatz" runat="server" GroupName="Angebot" Text="Praktikumsangebote" AutoPostBack="True" />
<asp:DataGrid id="dgrAngebote" runat="server" AllowPaging="True" PageSize="5">
  <Columns><asp:ButtonColumn CommandName="Show" Text="Löschen" ButtonType="PushButton" /></Columns>
  <PagerStyle Mode="NumericPages" />
</asp:DataGrid>
<p><asp:LinkButton id="lbtnAbbrechen" runat="server">Abbrechen</asp:LinkButton></p>
</form>
</body>
</html>
