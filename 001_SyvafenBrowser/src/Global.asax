<%@ Application Codebehind="Browser_home/Global.asax.cs" Inherits="Browser_home.MvcApplication" Language="C#" %>
