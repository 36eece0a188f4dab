''' <summary>
''' The main window: the list is bound to FileManager1.Files, and the progress box follows
''' PDFInterface1.
''' </summary>
Public Class Form1

    Friend FileManager1 As New FileManager
    Friend WithEvents PDFInterface1 As New PDFInterface

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ListBox1.DataSource = FileManager1.Files
        ShowProgress(PDFInterface1, Nothing)

    End Sub

    ''' <summary>
    ''' Copies PDFInterface1's progress into the progress box, one way, on every change: Mono's
    ''' Binding does not follow INotifyPropertyChanged, so DataBindings would not update the box.
    ''' </summary>
    Private Sub ShowProgress(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles PDFInterface1.PropertyChanged
        WorkingMessageBox1.ProgressBar1.Maximum = PDFInterface1.ProgressBarMax
        WorkingMessageBox1.ProgressBar1.Value = PDFInterface1.ProgressBarValue
        WorkingMessageBox1.ProgressLabel.Text = PDFInterface1.ProgressPercent
        WorkingMessageBox1.UpdateText(PDFInterface1.ProgressMessage)
        WorkingMessageBox1.Visible = PDFInterface1.Working
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            For Each aFile As String In OpenFileDialog1.FileNames
                Try
                    FileManager1.AddFile(aFile)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
        End If
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        FileManager1.RemoveFile(ListBox1.SelectedItem)
    End Sub

    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        Dim theFile As PDFFile = ListBox1.SelectedItem
        If theFile IsNot Nothing Then
            FileManager1.MoveFileUp(theFile)
            ListBox1.SelectedItem = theFile
        End If
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        Dim theFile As PDFFile = ListBox1.SelectedItem
        If theFile IsNot Nothing Then
            FileManager1.MoveFileDown(theFile)
            ListBox1.SelectedItem = theFile
        End If
    End Sub

    Private Sub StapleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StapleButton.Click
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            PDFInterface1.StaplePDFFiles(FileManager1.Files, SaveFileDialog1.FileName, OpenAfterMergeCheckBox.Checked)
        End If
    End Sub
End Class
