' Stand-in for Microsoft.VisualBasic's MsgBox, which throws under Mono and would have no screen to
' show on a web server: the prompt becomes a browser alert on the page being answered.
Public Module MsgBoxModule

    Public Function MsgBox(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
        Dim page = TryCast(HttpContext.Current?.CurrentHandler, Page)
        If page IsNot Nothing Then
            Dim script = "alert(" & HttpUtility.JavaScriptStringEncode(CStr(Prompt), True) & ");"
            page.ClientScript.RegisterStartupScript(GetType(MsgBoxModule), script, script, True)
        End If
        Return MsgBoxResult.Ok
    End Function

End Module
