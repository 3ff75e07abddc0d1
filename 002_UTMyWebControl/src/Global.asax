<%@ Application Inherits="UT_MyWebControl.Global" %>
