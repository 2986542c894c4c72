''' <summary>
''' Lets pages run client script at load time and append timestamped exception entries to
''' App_Data/ErrorLog.txt.
''' </summary>
Public Class GenFunction
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
        ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript", script, addScriptTags)
    End Sub

    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal user As String)
        ' The file is created on first write, and the tests read it back from the site's App_Data
        ' folder.
        File.AppendAllText(HostingEnvironment.MapPath("~/App_Data/ErrorLog.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & source & " " & user & vbCrLf & ex.ToString() & vbCrLf)
    End Sub
End Class
