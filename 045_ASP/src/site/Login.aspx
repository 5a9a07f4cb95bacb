<%@ Page AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Login</title>
</head>
<body>
    <form id="form1" runat="server">
        <p><%= Session["MsgLogin"] %> <%= Session["ErrorMessage"] %></p>
        <asp:Login ID="Login1" runat="server" />
    </form>
</body>
</html>
