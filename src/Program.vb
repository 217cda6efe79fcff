Imports Vertical.Wave.ViewPoint.Api

''' <summary>
''' Signs in through the logon dialog, opens a session on the server typed there and runs the
''' wallboard. Cancel ends the program.
''' </summary>
Module Program

    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()

        Dim logonInformation As LogonInformation = LogonManager.GetLogonInformation()
        If logonInformation Is Nothing Then Return

        Dim session As Session
        Try
            session = New Session(logonInformation.Server, logonInformation.UserName, logonInformation.Password)
        Catch ex As Exception
            MessageBox.Show("Could not open the server " & logonInformation.Server & ":" & vbCrLf & ex.Message, "Q-View", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        Application.Run(New MainForm(session, logonInformation))
    End Sub

End Module
