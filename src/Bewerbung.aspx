<%@ Page Inherits="Job2GoRenvania.BewerbungJob" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Bewerbung</title></head>
<body>
<form id="Form1" runat="server">
<h2><asp:Label id="lblBewerbungstext" runat="server">Bewerbung</asp:Label></h2>
<asp:Label id="lblBeschreibung" runat="server">Schreiben Sie hier Ihre Bewerbung.</asp:Label>
<asp:Label id="lblBeschreibung1" runat="server">Sie wird mit Ihren Daten an die Firma geschickt.</asp:Label><br />
<asp:TextBox id="txtBewerbungstext" runat="server" TextMode="MultiLine" Rows="8" Columns="60" />
<asp:RequiredFieldValidator id="RFVBewerbungstext" runat="server" ControlToValidate="txtBewerbungstext" ErrorMessage="Bewerbungstext fehlt.">*</asp:RequiredFieldValidator><br />
<asp:Label id="lblZeichen" runat="server">(maximal 1000 Zeichen)</asp:Label>
<asp:Button id="btnSpeichern" runat="server" Text="Speichern" />
<asp:ValidationSummary id="ValidationSummary1" runat="server" />
</form>
</body>
</html>
