<%@ Page AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>License error</title>
</head>
<body>
    <form id="form1" runat="server">
        <p><%= Session["DaemonLicenseError"] %></p>
        <a href="../Login.aspx">Login</a>
    </form>
</body>
</html>
