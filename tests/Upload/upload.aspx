<%@ Page Inherits="fenlaVio.Tests.UploadPage" %>
<form runat="server" enctype="multipart/form-data"><input type="file" id="file" runat="server" /></form>
