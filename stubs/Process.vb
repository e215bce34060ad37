' Stand-in for System.Diagnostics.Process.Start(url), which Form1 calls to open a shown URL.
' Mono 6.8 finds xdg-open for a URL but gives up before running it, so the URL is handed to
' xdg-open where the system's own start fails.
Friend Class Process

    Public Shared Sub Start(ByVal url As String)
        Try
            System.Diagnostics.Process.Start(url)
        Catch ex As System.ComponentModel.Win32Exception
            System.Diagnostics.Process.Start("xdg-open", url)
        End Try
    End Sub
End Class
