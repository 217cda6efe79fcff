' Shows a modal logon dialog prefilled from stored LogonInformation and turns the user's entries
' into a new one. Display fills the controls, runs the dialog and reads the controls back only
' after okButton_Click has validated the input, switched the UI culture and set DialogResult to
' OK.
Imports System.Windows.Forms

Public Class LogonForm

#Region " Public Methods "

    Public Function Display(ByVal lastLogonInformation As LogonInformation) As LogonInformation

        Me.userNameTextBox.Text = lastLogonInformation.UserName

        ' The password box is filled only when saving was chosen, so an unsaved password starts
        ' blank.
        If lastLogonInformation.SavePassword Then
            Me.passwordTextBox.Text = lastLogonInformation.Password
            Me.SavePasswordcb.Checked = True
        Else
            Me.SavePasswordcb.Checked = False
        End If

        Me.serverTextBox.Text = lastLogonInformation.Server

        ' Add/Remove languages here
        ' The locale codes for available translations of Q-View are as follows:
        Me.languageComboBox.Items.Add(New LanguageItem("English", "en"))
        Me.languageComboBox.Items.Add(New LanguageItem("German", "de"))
        Me.languageComboBox.Items.Add(New LanguageItem("Spanish", "es"))
        Me.languageComboBox.Items.Add(New LanguageItem("French", "fr-FR"))
        Me.languageComboBox.Items.Add(New LanguageItem("French (Canada)", "fr-CA"))

        ' Selecting the first entry makes English the default and guarantees okButton_Click finds
        ' a SelectedItem to cast.
        Me.languageComboBox.SelectedIndex = 0

        ' The current thread's synchronization context must be saved
        Dim syncContext As System.Windows.Forms.WindowsFormsSynchronizationContext = TryCast(System.Threading.SynchronizationContext.Current, System.Windows.Forms.WindowsFormsSynchronizationContext)

        ShowDialog()

        ' ShowDialog runs its own message loop, which can replace the current context, so the
        ' saved one is put back afterwards. TryCast gives Nothing when no Windows Forms context
        ' was current, and then nothing is restored.
        If syncContext IsNot Nothing Then
            System.Threading.SynchronizationContext.SetSynchronizationContext(syncContext)
        End If

        ' The result is built fresh from the controls, so the passed-in lastLogonInformation is
        ' not changed.
        If Not Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Return Nothing
        End If

        Dim logonInformation As New LogonInformation
        logonInformation.UserName = Me.userNameTextBox.Text
        logonInformation.Password = Me.passwordTextBox.Text
        logonInformation.Server = Me.serverTextBox.Text
        logonInformation.SavePassword = Me.SavePasswordcb.Checked

        Return logonInformation

    End Function

#End Region

#Region " Control Methods "

    Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click
        ' Username and server are both required, but an empty password is accepted.
        If String.IsNullOrEmpty(Me.userNameTextBox.Text) OrElse String.IsNullOrEmpty(serverTextBox.Text) Then
            MessageBox.Show("Please enter a username and a server to connect to.")
            Return
        End If

        Dim selectedLocale As LanguageItem = CType(Me.languageComboBox.SelectedItem, LanguageItem)

        ' The UI culture is set on the thread handling the click. For example, choosing French
        ' (Canada) applies the culture fr-CA.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(selectedLocale.LocaleCode)

        ' Display reads this DialogResult after ShowDialog returns to decide whether to build a
        ' result.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub languageComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles languageComboBox.SelectedIndexChanged

    End Sub

    Private Sub cancelbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelbtn.Click

    End Sub

#End Region

#Region " Nested Language Item Struct "

    ''' <summary>
    ''' ToString returns the language name, which the combo box displays, while LocaleCode holds the
    ''' culture name passed to CultureInfo.
    ''' </summary>
    Private Structure LanguageItem

        Private ReadOnly _localeCode As String
        Private ReadOnly _languageName As String

        Public Sub New(ByVal languageName As String, ByVal localeCode As String)
            _languageName = languageName
            _localeCode = localeCode
        End Sub

        Public ReadOnly Property LocaleCode() As String
            Get
                Return Me._localeCode
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me._languageName
        End Function

    End Structure

#End Region

End Class
