Imports System.IO
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Mediware

    ''' <summary>
    ''' Helpers the screens share: scripts for the browser to run, and the application's error log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Makes the browser run script once the response arrives, after a full postback and after
        ''' a partial postback of an UpdatePanel alike. Each call gets its own key, so several
        ''' scripts of one response all run, and each ends with ";" so that it cannot run into the
        ''' next. Both values of flag run the script.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal flag As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & Guid.NewGuid().ToString("N"), script & ";" & vbCrLf, True)
        End Sub

        ''' <summary>
        ''' Appends one dated entry to the error log file named by the ErrorLogFile setting.
        ''' </summary>
        Public Sub AddToLogFile(ByVal place As String, ByVal ex As Exception, ByVal info1 As String, ByVal info2 As String)
            Dim path As String = If(ConfigurationManager.AppSettings("ErrorLogFile"), "~/App_Data/ErrorLog.txt")
            If path.StartsWith("~") Then path = HostingEnvironment.MapPath(path)
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
            File.AppendAllText(path, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}{2}{3}{2}{4} {5}{2}{2}", Date.Now, place, Environment.NewLine, ex, info1, info2))
        End Sub

    End Class

End Namespace
