''' <summary>
''' Drives LogonForm through LogonManager.GetLogonInformation, as the program's start does, and
''' checks what a sign-in leaves for the next one. Saving the password is tested with the box ticked
''' and unticked. Empty fields must be refused while the dialog stays open. SignIn saves and reloads
''' the settings, then opens the dialog again and cancels it, so the prefilled form can be
''' inspected.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class LogonTests

    <SetUp>
    Sub ResetSettings()
        StartClean()
    End Sub

    ''' <summary>Signs in as the start does and saves as MainForm does; then opens the dialog again.</summary>
    Private Function SignIn(ByVal savePassword As Boolean) As LogonForm
        WhenShown(Of LogonForm)(Sub(f)
                                    f.userNameTextBox.Text = "alice"
                                    f.passwordTextBox.Text = "s3cret"
                                    f.serverTextBox.Text = "/srv/state.xml"
                                    f.SavePasswordcb.Checked = savePassword
                                    f.okButton.PerformClick()
                                End Sub)
        ' OK closes the dialog, and GetLogonInformation returns what was typed, password included.
        Dim info As LogonInformation = LogonManager.GetLogonInformation()
        Assert.AreEqual("s3cret", info.Password)
        ' Save followed by Reload makes the second dialog take its values from the stored
        ' settings, not from the ones in memory.
        info.Save()
        Settings.Save()
        Settings.Reload()

        Dim offered As LogonForm = Nothing
        ' Cancel makes GetLogonInformation return Nothing, the case on which Program.Main ends.
        ' The form is kept so its prefilled fields can be read after it closes.
        WhenShown(Of LogonForm)(Sub(f)
                                    offered = f
                                    f.cancelbtn.PerformClick()
                                End Sub)
        Assert.IsNull(LogonManager.GetLogonInformation())
        Return offered
    End Function

    <Test>
    Sub SignInIsSavedAndOfferedAgain()
        Dim offered As LogonForm = SignIn(True)
        Assert.AreEqual("alice", offered.userNameTextBox.Text)
        Assert.AreEqual("s3cret", offered.passwordTextBox.Text)
        Assert.AreEqual("/srv/state.xml", offered.serverTextBox.Text)
        Assert.IsTrue(offered.SavePasswordcb.Checked)
        ' The password is offered again, but LastPassword does not hold it as it was typed.
        Assert.AreNotEqual("s3cret", Settings.LastPassword)
    End Sub

    <Test>
    Sub PasswordIsForgottenUnlessSaveIsTicked()
        Dim offered As LogonForm = SignIn(False)
        Assert.AreEqual("", offered.passwordTextBox.Text)
        ' Unticked, no password is stored at all, yet the user name is still offered.
        Assert.AreEqual("", Settings.LastPassword)
        Assert.AreEqual("alice", offered.userNameTextBox.Text)
    End Sub

    <Test>
    Sub EmptyUserNameOrServerKeepsTheDialogOpen()
        Dim messages As New List(Of String)
        Dim stillOpen As New List(Of Boolean)
        ' The first OK has no user name and the second has no server. Each must be refused with a
        ' message, and after the second the dialog is still visible.
        WhenShown(Of LogonForm)(Sub(f)
                                    f.serverTextBox.Text = "/srv/state.xml"
                                    WhenMessage(messages)
                                    f.okButton.PerformClick()
                                    f.userNameTextBox.Text = "bob"
                                    f.serverTextBox.Text = ""
                                    WhenMessage(messages)
                                    f.okButton.PerformClick()
                                    stillOpen.Add(f.Visible)
                                    f.serverTextBox.Text = "/srv/state.xml"
                                    ' This third OK, with both fields filled, closes the dialog.
                                    ' No message is armed for it, and the count must stay at 2.
                                    f.okButton.PerformClick()
                                End Sub)
        Dim info As LogonInformation = LogonManager.GetLogonInformation()
        Assert.AreEqual(2, messages.Count)
        Assert.AreEqual({True}, stillOpen)
        Assert.AreEqual("bob", info.UserName)
    End Sub

End Class
