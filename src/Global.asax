<%@ Application Inherits="Job2GoRenvania.Global" %>
