<%@ Page Inherits="Job2GoRenvania.AngebotSehen" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Angebot</title></head>
<body>
<form id="Form2" runat="server">
<asp:DataGrid id="dgrAngebote" runat="server" />
<asp:Button id="btnBewerben" runat="server" Text="Bewerben" />
</form>
</body>
</html>
