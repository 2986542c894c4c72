''' <summary>
''' Copies the configured HoCode setting into each new session.
''' </summary>
Public Class Global_asax
    Inherits HttpApplication

    Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        Session("HoCode") = ConfigurationManager.AppSettings("HoCode")
    End Sub
End Class
