<%@ Control Inherits="CyvoFen.LicenseWebGUI" %>
<p>Site code: <asp:Label ID="lblSiteCode" runat="server" /></p>
<p><asp:Image ID="imgStatus" runat="server" AlternateText="status" /> <asp:Label ID="lblStatus" runat="server" /></p>
<p><asp:Button ID="btRefreshStatus" runat="server" Text="Status" />
   <asp:Button ID="btRequestEval" runat="server" Text="Request Eval" /></p>
<p>Authorization key: <asp:TextBox ID="txtAuthCode" runat="server" />
   <asp:Button ID="btAuthorizeKey" runat="server" Text="Activate" /></p>
