<%@ Page %>
<%@ Register TagPrefix="news" Namespace="ASP" Assembly="App" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title></title>
</head>
<body>
    <news:usercontrols_newsdetail_ascx runat="server" />
</body>
</html>
