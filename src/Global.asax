<%@ Application Codebehind="Global.asax.vb" Inherits="vbTableListSnippet.Global" %>
