Public Class GenFunction

    ' Appends one entry to the site's error log, App_Data/ErrorLog.txt, made where missing.
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal extra1 As String, ByVal extra2 As String)
        Dim folder As String = IO.Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
        IO.Directory.CreateDirectory(folder)
        IO.File.AppendAllText(IO.Path.Combine(folder, "ErrorLog.txt"),
                              Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " | " & ex.ToString() & " | " & extra1 & " | " & extra2 & Environment.NewLine)
    End Sub
End Class
