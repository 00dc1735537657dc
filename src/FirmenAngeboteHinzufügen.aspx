<%@ Page Inherits="Job2GoRenvania.FirmenJobangebote" %>
<html>
<head><meta charset="utf-8"><title>JOB 2 GO - Angebot hinzufügen</title></head>
<body>
<form id="Form1" runat="server">
<h2>Angebot hinzufügen</h2>
<asp:RadioButton id="optJobangebot" runat="server" GroupName="Angebot" Text="Jobangebot" Checked="True" AutoPostBack="True" CausesValidation="False" />
<asp:RadioButton id="optPraktikumsplatz" runat="server" GroupName="Angebot" Text="Praktikumsplatz" AutoPostBack="True" CausesValidation="False" />
<table>
<tr><td><asp:Label id="lblBewerbungstext" runat="server">Angebotstext</asp:Label><br /><asp:Label id="lblZeichen" runat="server">(maximal 1000 Zeichen)</asp:Label></td>
<td><asp:TextBox id="txtAngebotstext" runat="server" TextMode="MultiLine" Rows="6" Columns="50" /></td>
<td><asp:RequiredFieldValidator id="RFVAngebotsTextPraktikum" runat="server" ControlToValidate="txtAngebotstext" ErrorMessage="Angebotstext fehlt.">*</asp:RequiredFieldValidator></td></tr>
<tr><td><asp:Label id="lblGehalt" runat="server">Gehalt</asp:Label></td><td><asp:TextBox id="txtGehalt" runat="server" /></td>
<td><asp:RegularExpressionValidator id="REVNegativFlieskomma" runat="server" ControlToValidate="txtGehalt" ValidationExpression="\d+" ErrorMessage="Das Gehalt ist eine positive ganze Zahl.">*</asp:RegularExpressionValidator></td></tr>
<tr><td><asp:Label id="lblAnzahl" runat="server" Enabled="False">Anzahl Plätze</asp:Label></td><td><asp:TextBox id="txtAnzahl" runat="server" Enabled="False" /></td>
<td><asp:RequiredFieldValidator id="RFVPlätze" runat="server" Enabled="False" ControlToValidate="txtAnzahl" ErrorMessage="Anzahl der Plätze fehlt.">*</asp:RequiredFieldValidator>
<asp:RangeValidator id="RVMinPlätze" runat="server" Enabled="False" ControlToValidate="txtAnzahl" Type="Integer" MinimumValue="1" MaximumValue="1000" ErrorMessage="Mindestens ein Platz.">*</asp:RangeValidator></td></tr>
<tr><td><asp:Label id="lblGültigVon" runat="server">Gültig von (tt.mm.jjjj)</asp:Label></td><td><asp:TextBox id="txtGültigVon" runat="server" /></td>
<td><asp:RegularExpressionValidator id="REVGebDat" runat="server" ControlToValidate="txtGültigVon" ValidationExpression="\d{2}\.\d{2}\.\d{4}" ErrorMessage="Datum als tt.mm.jjjj.">*</asp:RegularExpressionValidator>
<asp:RangeValidator id="RVDatumVon" runat="server" ControlToValidate="txtGültigVon" Type="Date" ErrorMessage="Das Datum liegt nicht zwischen 01.01.1900 und heute.">*</asp:RangeValidator></td></tr>
<tr><td><asp:Label id="lblGültigBis" runat="server">Gültig bis (tt.mm.jjjj)</asp:Label></td><td><asp:TextBox id="txtGültigBis" runat="server" /></td><td></td></tr>
</table>
<asp:Button id="lblHinzufügen" runat="server" Text="Hinzufügen" />
<asp:ValidationSummary id="ValidationSummary1" runat="server" />
</form>
<%-- Mono writes this page's path URL-encoded into __PREVIOUSPAGE and compares it with the decoded path on postback, so the post would count as a cross-page one and run no handler; decoded here, it stays this page's own. --%>
<script>var previous = document.getElementById("__PREVIOUSPAGE"); if (previous) previous.value = decodeURI(previous.value);</script>
</body>
</html>
