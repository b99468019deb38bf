<%-- Stand-in for the portal's sign-in page, which is not part of this code (see login.aspx.vb). --%>
<%@ Page AutoEventWireup="false" Inherits="Stubs_Login" %>
