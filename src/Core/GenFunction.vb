Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' General functions of the casualty pages.
    ''' </summary>
    Public Class GenFunction

        Private Shared ReadOnly LogLock As New Object

        ''' <summary>
        ''' Appends the time, the message and the exception to ErrorLog.txt in the folder of the
        ''' "LogFolder" setting in Web.config (a path, or a virtual path beginning with ~).
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userName As String, ByVal moduleName As String)
            Dim folder As String = System.Configuration.ConfigurationManager.AppSettings("LogFolder")
            If folder.StartsWith("~") Then folder = System.Web.Hosting.HostingEnvironment.MapPath(folder)
            Dim entry As New Text.StringBuilder
            entry.AppendLine(Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message)
            If userName <> "" Then entry.AppendLine("User : " & userName)
            If moduleName <> "" Then entry.AppendLine("Module : " & moduleName)
            If ex IsNot Nothing Then entry.AppendLine(ex.ToString())
            SyncLock LogLock
                IO.Directory.CreateDirectory(folder)
                IO.File.AppendAllText(IO.Path.Combine(folder, "ErrorLog.txt"), entry.ToString())
            End SyncLock
        End Sub

    End Class

End Namespace
