''' <summary>
''' The web application. A new session gets the hospital of the HoCode setting, where the hospital
''' system's login would put the user's hospital.
''' </summary>
Public Class Global_asax
    Inherits System.Web.HttpApplication

    Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        Session("HoCode") = ConfigurationManager.AppSettings("HoCode")
    End Sub

End Class
