<%@ Page Inherits="Job2GoRenvania.BewerbungSehen" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Bewerbung</title></head>
<body>
<form id="Form1" runat="server">
<asp:DataGrid id="dgrBewerber" runat="server" />
</form>
</body>
</html>
