<%@ Page Language="C#" AutoEventWireup="false" Inherits="WebSite._Default" %>
<%@ Register Src="Views.ascx" TagName="Views" TagPrefix="uc1" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Views</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc1:Views ID="Views1" runat="server" />
    </form>
</body>
</html>
