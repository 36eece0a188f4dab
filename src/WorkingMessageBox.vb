Public Class WorkingMessageBox

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Replaces the whole text; call from the UI thread.
    ''' </summary>
    Public Sub UpdateText(ByVal theText As String)
        TextBox1.Text = theText
    End Sub
End Class
