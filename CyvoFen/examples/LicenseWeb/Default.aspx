<%@ Page %>
<%@ Register TagPrefix="cf" TagName="License" Src="LicenseWebGUI.ascx" %>
<html>
<head><title>CyvoFen Site License Manager</title></head>
<body>
  <form runat="server">
    <%-- The licence files are looked for in the site's bin folder (relative to where the FastCGI server runs). --%>
    <cf:License ID="License" runat="server" ApplicationID="0" EvalPeriod="30" PathForLicense="bin" />
  </form>
</body>
</html>
