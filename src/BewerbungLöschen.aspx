<%@ Page Inherits="Job2GoRenvania.BewerbungLöschen" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Bewerbung löschen</title></head>
<body>
<form id="Form1" runat="server">
<h1><asp:Label id="lblUsername" runat="server" /> <asp:Label id="Label1" runat="server">Bewerbungen löschen</asp:Label></h1>
<asp:RadioButton id="optJobangebot" runat="server" GroupName="Angebot" Text="Jobbewerbungen" Checked="True" AutoPostBack="True" />
<asp:RadioButton id="optPraktikumsplatz" runat="server" GroupName="Angebot" Text="Praktikumsbewerbungen" AutoPostBack="True" />
<p><asp:Label id="lblBewerbungen" runat="server">Ihre Bewerbungen:</asp:Label></p>
<asp:DataGrid id="dgrBewerbungen" runat="server" AllowPaging="True" PageSize="5">
  <Columns><asp:ButtonColumn CommandName="Show" Text="Löschen" ButtonType="PushButton" /></Columns>
</asp:DataGrid>
<p><asp:LinkButton id="lblAbbrechen" runat="server">Abbrechen</asp:LinkButton></p>
</form>
</body>
</html>
