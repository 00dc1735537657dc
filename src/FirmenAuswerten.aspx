<%@ Page Inherits="Job2GoRenvania.FirmenAuswerten" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Auswerten</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> <asp:Label id="Label1" runat="server">Bewerbungen auswerten</asp:Label></h1>
<asp:Label id="lblEigeneAngebote" runat="server">Bewerbungen auf Ihre</asp:Label>
<asp:RadioButton id="optJobangebot" runat="server" GroupName="Angebot" Text="Jobangebote" AutoPostBack="True" />
<asp:RadioButton id="optPraktikumsplatz" runat="server" GroupName="Angebot" Text="Praktikumsangebote" AutoPostBack="True" />
<asp:DataGrid id="dgrAngebote" runat="server" AllowPaging="True" PageSize="5">
  <Columns><asp:ButtonColumn CommandName="Show" Text="Anzeigen" ButtonType="PushButton" /></Columns>
</asp:DataGrid>
<p><asp:LinkButton id="lblAbbrechen" runat="server">Abbrechen</asp:LinkButton></p>
</form>
</body>
</html>
