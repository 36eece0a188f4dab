Imports System.Windows.Forms
Imports Xunit

Public Class Form1Tests

    <Fact>
    Public Sub MainWindowListsFilesAndShowsProgressWhileWorking()
        ' The My.Forms default instance runs Form1's constructor, which binds the list and copies
        ' the starting progress state.
        Dim form As Form1 = PDFStapler.My.MyProject.Forms.Form1
        form.Show()
        AddFiles(form.FileManager1, "b.pdf", "a.pdf")
        ' Pumps pending messages so the form has handled the list changes before it is read.
        Application.DoEvents()
        ' The list keeps the order files were added, b before a, not sorted.
        Assert.Equal({"b.pdf", "a.pdf"}, form.ListBox1.Items.Cast(Of Object).Select(Function(item) item.ToString()))
        Assert.False(form.WorkingMessageBox1.Visible)

        ' Each setter is expected to raise PropertyChanged, so ShowProgress copies every value;
        ' Working is set last.
        form.PDFInterface1.ProgressMessage = "Importing file x..."
        form.PDFInterface1.ProgressBarMax = 4
        form.PDFInterface1.ProgressBarValue = 2
        form.PDFInterface1.ProgressPercent = "50%"
        form.PDFInterface1.Working = True
        Application.DoEvents()
        Assert.True(form.WorkingMessageBox1.Visible)
        Assert.Equal(4, form.WorkingMessageBox1.ProgressBar1.Maximum)
        Assert.Equal(2, form.WorkingMessageBox1.ProgressBar1.Value)
        Assert.Equal("50%", form.WorkingMessageBox1.ProgressLabel.Text)
        ' The message reaches the box's TextBox1 through UpdateText.
        Assert.Equal("Importing file x...", form.WorkingMessageBox1.TextBox1.Text)

        form.PDFInterface1.Working = False
        Application.DoEvents()
        Assert.False(form.WorkingMessageBox1.Visible)
        form.Close()
    End Sub

End Class
