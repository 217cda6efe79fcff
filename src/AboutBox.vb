' Fills an about dialog on load with the application title and version, closes it from a button,
' and hands each link label's text to the shell to open.
Imports System.IO

Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim applicationTitle As String
        ' An empty title falls back to the assembly name without its extension.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        labelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        ' Making PictureBox1 the parent lets the transparent back color show the picture instead
        ' of the form.
        Label2.Parent = Me.PictureBox1
        Label2.BackColor = Color.Transparent
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub llblWebSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblWebSite.LinkClicked
        Process.Start(Me.llblWebSite.Text)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The "mailto:" prefix makes the shell open a mail message addressed to the label's text.
        Process.Start("mailto:" & Me.LinkLabel1.Text)
    End Sub
End Class
