Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Xunit

''' <summary>
''' Merges real PDFs made by MakePDF and checks pages, progress events and failures.
''' </summary>
Public Class PDFInterfaceTests

    ''' <summary>
    ''' Runs the merge as the window does: the worker's events come back to this thread's message
    ''' loop, which is pumped until Working goes back to False.
    ''' </summary>
    Private Sub StapleAndWait(ByVal pdf As PDFInterface, ByVal files As Collection(Of PDFFile), ByVal destination As String)
        ' A BackgroundWorker raises its events through the context current when it starts, so this
        ' context sends them to this thread's message loop.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        pdf.StaplePDFFiles(files, destination, False)
        ' The 30-second cap turns a merge that never finishes into a failed assert instead of a
        ' hung run.
        Dim giveUp As Date = Date.Now.AddSeconds(30)
        While pdf.Working AndAlso Date.Now < giveUp
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.False(pdf.Working)
    End Sub

    <Fact>
    Public Sub StapleMergesEveryPageInListOrder()
        Dim folder As String = NewFolder()
        ' b.pdf is listed before a.pdf, so the output must follow list order, not name order.
        Dim files As New Collection(Of PDFFile) From {
            New PDFFile(MakePDF(Path.Combine(folder, "b.pdf"), New Rectangle(300, 300))),
            New PDFFile(MakePDF(Path.Combine(folder, "a.pdf"), New Rectangle(200, 300), New Rectangle(210, 300), New Rectangle(220, 300).Rotate()))}
        Dim destination As String = Path.Combine(folder, "out.pdf")

        StapleAndWait(New PDFInterface(), files, destination)

        Dim output As New PdfReader(destination)
        Assert.Equal(4, output.NumberOfPages)
        ' Pages are numbered from 1; the rotated 220x300 page must read back as 300x220, so the
        ' merge keeps each page's rotation.
        Dim sizes = Enumerable.Range(1, 4).Select(Function(i) output.GetPageSizeWithRotation(i)).Select(Function(r) r.Width & "x" & r.Height)
        Assert.Equal({"300x300", "200x300", "210x300", "300x220"}, sizes)
    End Sub

    <Fact>
    Public Sub StapleReportsProgressForEachFileAndStopsWorking()
        Dim folder As String = NewFolder()
        Dim first As String = MakePDF(Path.Combine(folder, "first.pdf"), New Rectangle(200, 300), New Rectangle(200, 300))
        Dim second As String = MakePDF(Path.Combine(folder, "second.pdf"), New Rectangle(200, 300))
        Dim pdf As New PDFInterface()
        Dim changes As New List(Of String)
        ' Reads each property as its event arrives, so the list records every value in the order
        ' raised.
        AddHandler pdf.PropertyChanged, Sub(sender, e) changes.Add(e.PropertyName & "=" & CallByName(pdf, e.PropertyName, CallType.Get))

        StapleAndWait(pdf, New Collection(Of PDFFile) From {New PDFFile(first), New PDFFile(second)}, Path.Combine(folder, "out.pdf"))

        ' ProgressBarMax is 2, the number of files even though first.pdf has two pages; value 1 of
        ' 2 gives 50%.
        Assert.Equal({"Working=True",
                      "ProgressMessage=Importing file " & first & "...", "ProgressBarMax=2",
                      "ProgressMessage=Importing file " & second & "...", "ProgressBarValue=1", "ProgressPercent=50%",
                      "Working=False"}, changes)
    End Sub

    <Fact>
    Public Sub FailedMergeComesBackAsBackgroundWorkerComplete()
        Dim folder As String = NewFolder()
        Dim notPDF As String = Path.Combine(folder, "text.pdf")
        File.WriteAllText(notPDF, "not a PDF")
        Dim good As String = MakePDF(Path.Combine(folder, "good.pdf"), New Rectangle(200, 300))
        Dim destination As String = Path.Combine(folder, "out.pdf")

        ' Three failures: an empty list, only a non-PDF, and a good file followed by a non-PDF.
        For Each files As Collection(Of PDFFile) In {New Collection(Of PDFFile), New Collection(Of PDFFile) From {New PDFFile(notPDF)},
                                                     New Collection(Of PDFFile) From {New PDFFile(good), New PDFFile(notPDF)}}
            ' Calls the DoWork handler directly on this thread, without a worker, so its result
            ' can be read at once from e.Result.
            Dim e As New DoWorkEventArgs(New BackgroundWorkerArgument("Staple", files, destination, True))
            Call New PDFInterface().BackgroundWorker1_DoWork(Nothing, e)

            ' Each failure comes back inside the result rather than thrown, and still names the
            ' destination.
            Dim result As BackgroundWorkerComplete = e.Result
            Assert.True(result.ExceptionRaised)
            Assert.NotNull(result.RaisedException)
            Assert.Equal(destination, result.FileToOpen)
        Next
        ' The last merge failed after the output was created; it must not be left open.
        File.Open(destination, FileMode.Open, FileAccess.Write).Close()
    End Sub

End Class
