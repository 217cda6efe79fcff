''' <summary>
''' Process.Start for AboutBox's links. Under Mono, Process.Start of an address fails with
''' "Cannot find the specified file" instead of handing it to the desktop, so on Unix the address
''' is opened with xdg-open; elsewhere it is started as before.
''' </summary>
Friend NotInheritable Class Process

    Public Shared Function Start(ByVal address As String) As System.Diagnostics.Process
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Return System.Diagnostics.Process.Start("xdg-open", address)
        End If
        Return System.Diagnostics.Process.Start(address)
    End Function

End Class
