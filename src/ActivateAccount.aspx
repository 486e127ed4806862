<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="ActivateAccount.aspx.vb" Inherits="PPortal_ActivateAccount" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
<title></title>
<link href="css/style.css" rel="stylesheet" type="text/css" />
<link href="css/buttons.css" rel="stylesheet" type="text/css" />
</head>
<body>
    <form id="form1" runat="server">
    <div class="mdl_left" style="width: 80%; margin: 100px; padding: 10px;" id="divActivation" runat="server" visible="false">
        
      
        <div id="DivActivationSub" runat="server">
        </div>
          <br/>
        <br/>
        <br/>
        
    </div>
    <div id="divActFailed" runat="server" class="mdl_left" style="width: 80%; margin: 100px; padding: 10px;" visible="false"></div>
    </form>
</body>
</html>
