<%@ Page AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Access error</title>
</head>
<body>
    <form id="form1" runat="server">
        <p><%= Session["STR_ACCESS_ERR"] %></p>
        <a href="../Login.aspx">Login</a>
    </form>
</body>
</html>
