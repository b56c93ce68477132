<%@ Application CodeBehind="Global.asax.vb" Inherits="calvenex.Global_asax" Language="vb" %>
