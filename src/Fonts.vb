''' <summary>
''' Dialog that chooses the wallboard's font sizes: 1 to 10 for the Queue column and 1 to 5 for the
''' other columns. MainForm turns the sizes into its font dividers after OK.
''' </summary>
Public Class Fonts

    Public ReadOnly Property QueueColumnFontSizeValue() As Integer
        Get
            Return CInt(nudQueueColumn.Value)
        End Get
    End Property

    Public ReadOnly Property OtherColumnsFontSizeValue() As Integer
        Get
            Return CInt(nudOtherColumns.Value)
        End Get
    End Property

    Private Sub Fonts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens on the sizes in use: each saved divider is 11 (or 6) minus its size.
        nudQueueColumn.Value = 11 - CInt(My.Settings.QueueColumnsFont)
        nudOtherColumns.Value = 6 - CInt(My.Settings.OtherColumnsFont)
    End Sub

End Class
