<%@ Application Codebehind="Global.asax.vb" Inherits="DalmeTia.Global_asax" Language="vb" %>
