' Runs the logon flow: it loads the saved details, shows them in a LogonForm, disposes the form,
' and returns the entered details, or Nothing unless the dialog ended with OK.
Imports System.Windows.Forms

Public Module LogonManager

    Public Function GetLogonInformation() As LogonInformation

        Dim savedLogonInformation As New LogonInformation

        Dim logonForm As New LogonForm

        Dim logonInformation As LogonInformation = logonForm.Display(savedLogonInformation)
        logonForm.Dispose()

        If Not logonForm.DialogResult = DialogResult.OK Then
            Return Nothing
        Else
            Return logonInformation
        End If

    End Function

End Module
