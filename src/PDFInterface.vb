' Merges a list of PDFs into one output file on a BackgroundWorker and exposes the job's state as
' bindable properties. StaplePDFFiles sets Working, packs the job into a BackgroundWorkerArgument
' and starts the worker. DoWork copies every page of every input in order and reports progress
' once per file, and the progress handler copies each report into the progress properties. The
' completion handler opens the output or shows the error, then clears Working.
Imports System.ComponentModel
Imports System.IO

Public Class PDFInterface
    Implements INotifyPropertyChanged

    Private _working As Boolean
    Private _progressMessage As String
    Private _progressPercent As String
    Private _progressBarValue As Integer
    Private _progressBarMax As Integer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    Public Event PropertyChanged(ByVal sender As Object, _
    ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
    Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    Public Property Working As Boolean
        Get
            Return _working
        End Get
        Set(ByVal value As Boolean)
            If _working <> value Then
                _working = value
                OnPropertyChanged("Working")
            End If
            
        End Set
    End Property
    Public Property ProgressMessage As String
        Get
            Return _progressMessage
        End Get
        Set(ByVal value As String)
            If _progressMessage <> value Then
                _progressMessage = value
                OnPropertyChanged("ProgressMessage")
            End If

        End Set
    End Property
    Public Property ProgressPercent As String
        Get
            Return _progressPercent
        End Get
        Set(ByVal value As String)
            If _progressPercent <> value Then
                _progressPercent = value
                OnPropertyChanged("ProgressPercent")
            End If

        End Set
    End Property
    Public Property ProgressBarValue As Integer
        Get
            Return _progressBarValue
        End Get
        Set(ByVal value As Integer)
            If _progressBarValue <> value Then
                _progressBarValue = value
                OnPropertyChanged("ProgressBarValue")
            End If


        End Set
    End Property
    Public Property ProgressBarMax As Integer
        Get
            Return _progressBarMax
        End Get
        Set(ByVal value As Integer)
            If _progressBarMax <> value Then
                _progressBarMax = value
                OnPropertyChanged("ProgressBarMax")
            End If

        End Set
    End Property

    Public Sub New()
        ' Working is already False and ProgressBarValue already 0, so those two assignments raise
        ' no event; the other three do.
        Working = False
        ProgressBarMax = 100
        ProgressBarValue = 0
        ProgressMessage = "Unknown"
        ' 0 / 100 * 100 gives 0, so the text starts as "0%".
        ProgressPercent = ProgressBarValue / ProgressBarMax * 100 & "%"
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        ' Progress reporting must be enabled here, or the ReportProgress call in DoWork would
        ' throw.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
    End Sub

    Public Sub StaplePDFFiles(ByVal thePDFFiles As Collections.ObjectModel.Collection(Of PDFFile), ByVal theDestFile As String, _
                              ByVal openFileAfter As Boolean)
        Working = True
        ' FileInfo resolves a relative destination against the current directory, so the worker
        ' gets a full path that the completion handler can open later.
        Dim destFileInfo As New FileInfo(theDestFile)
        ' RunWorkerAsync throws InvalidOperationException while an earlier merge is still running.
        BackgroundWorker1.RunWorkerAsync(New BackgroundWorkerArgument("Staple", thePDFFiles, destFileInfo.FullName, openFileAfter))
    End Sub
    Public Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Built before the Try so that both the success path and the failure path return the same
        ' object, with the open flag and path already filled in.
        Dim CompleteData As New BackgroundWorkerComplete((CType(e.Argument, BackgroundWorkerArgument)).OpenFileAfter, (CType(e.Argument, BackgroundWorkerArgument)).DestFile)
       
        Select Case (CType(e.Argument, BackgroundWorkerArgument)).FunctionName
            Case "Staple"
                Dim outputStream As System.IO.FileStream = Nothing
                Try
                    Dim theFile As String = (CType(e.Argument, BackgroundWorkerArgument)).DestFile
                    Dim fileNames As New List(Of String)
                    Dim fileNameArray() As String = {}

                    For i As Integer = 0 To (CType(e.Argument, BackgroundWorkerArgument)).Data.Count - 1
                        Dim PDFFile As PDFFile = (CType(e.Argument, BackgroundWorkerArgument)).Data(i)
                        fileNames.Add(PDFFile.FileName)
                    Next
                    fileNameArray = fileNames.ToArray()

                    
                    ' An empty file list makes this index throw, which the Catch returns as a
                    ' merge error. The first reader is opened here so that its first page size can
                    ' seed the document.
                    Dim reader As New iTextSharp.text.pdf.PdfReader(fileNameArray(0))
                    Dim numberOfPages As Integer = reader.NumberOfPages
                    Dim document As New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))
                    ' FileMode.Create overwrites an existing output file.
                    outputStream = New System.IO.FileStream(theFile, System.IO.FileMode.Create)
                    Dim writer As iTextSharp.text.pdf.PdfWriter = _
                    iTextSharp.text.pdf.PdfWriter.GetInstance(document, _
                    outputStream)
                    document.Open()
                    Dim cb As iTextSharp.text.pdf.PdfContentByte = writer.DirectContent
                    Dim page As iTextSharp.text.pdf.PdfImportedPage
                    Dim rotation As Integer
                    Dim fileCount As Integer = 0
                    Dim progressInfo As ProgressInformation
                    While fileCount < fileNames.Count
                        progressInfo = New ProgressInformation("Importing file " & fileNames(fileCount) & "...", fileCount, fileNames.Count)
                        ' The percentage is computed before this file is imported. The second of
                        ' four files (fileCount 1) reports 1 / 4 * 100 = 25, and the last reports
                        ' 75, so the bar never reaches 100 during the loop.
                        BackgroundWorker1.ReportProgress(fileCount / fileNames.Count * 100, progressInfo)

                        Dim i As Integer = 0
                        ' PDF pages are numbered from 1, so i is incremented before use and runs
                        ' from 1 to numberOfPages.
                        While i < numberOfPages
                            i = i + 1
                            ' The size must be set before NewPage, because the new page takes the
                            ' size current at that moment; this lets each output page match its
                            ' source page.
                            document.SetPageSize(reader.GetPageSizeWithRotation(i))
                            document.NewPage()
                            page = writer.GetImportedPage(reader, i)
                            rotation = reader.GetPageRotation(i)
                            ' For 90 or 270, the matrix maps (x, y) to (y, h - x), where h is the
                            ' rotated page height. A 612 x 792 page rotated 90 has a rotated size
                            ' of 792 x 612, so h = 612 and corner (0, 792) lands at (792, 612),
                            ' filling the new page.
                            If rotation = 90 Or rotation = 270 Then
                                cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, _
                                reader.GetPageSizeWithRotation(i).Height)
                            Else
                                cb.AddTemplate(page, 1.0F, 0, 0, 1.0F, 0, 0)
                            End If
                        End While
                        fileCount += 1
                        ' The next reader is opened only while inputs remain; the last reader
                        ' stays open and is closed after the document.
                        If fileCount < fileNames.Count Then
                            reader.Close()
                            reader = New iTextSharp.text.pdf.PdfReader(fileNames(fileCount))
                            numberOfPages = reader.NumberOfPages
                        End If

                    End While
                    document.Close()
                    writer.Close()
                    reader.Close()
                    e.Result = CompleteData
                Catch ex As Exception
                    ' Failures travel back in e.Result instead of being rethrown, so e.Error stays
                    ' Nothing for them. The output file is closed so that it is not left locked.
                    If Not IsNothing(outputStream) Then outputStream.Close()
                    CompleteData.ExceptionRaised = True
                    CompleteData.RaisedException = ex
                    e.Result = CompleteData
                End Try
        End Select
    End Sub

    Public Sub BackgroundWorker1_WorkComplete(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If IsNothing(e.Error) Then
            ' e.Result may only be read when e.Error is Nothing; reading it after an unhandled
            ' DoWork exception throws.
            Dim CompleteData As BackgroundWorkerComplete = CType(e.Result, BackgroundWorkerComplete)

            If Not (CompleteData.ExceptionRaised) Then
                If CompleteData.OpenFile Then
                    ProgressMessage = "Opening output file " & CompleteData.FileToOpen
                    OpenFile(CompleteData.FileToOpen)
                End If
            Else
                ' The message box blocks this handler, so Working stays True until the user
                ' dismisses it.
                MsgBox("MERGE ERROR: " & CompleteData.RaisedException.Message)
            End If
        End If
        Working = False 'don't close the message box until a virus scanner isn't going to mess with the file
    End Sub

    Public Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' The cast relies on DoWork, the only caller of ReportProgress here, passing a
        ' ProgressInformation.
        Dim myProgInfo As ProgressInformation = CType(e.UserState, ProgressInformation)
        ProgressMessage = myProgInfo.Message
        ProgressBarMax = myProgInfo.MaxProgress
        ProgressBarValue = myProgInfo.Progress
        ' The percentage comes from the worker's integer argument, while the bar's value and
        ' maximum come from the file position and count, for example 1 of 4 files.
        ProgressPercent = e.ProgressPercentage & "%"
    End Sub


    Public Sub OpenFile(ByVal theFileName As String)
        'this opens the output if the option is selected
        System.Diagnostics.Process.Start(theFileName)
    End Sub

    ''' <summary>
    ''' Flips Working, so each call raises PropertyChanged once.
    ''' </summary>
    Public Sub ChangeWorking()
        If Working = True Then
            Working = False
        Else
            Working = True
        End If
    End Sub

    Public Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))

    End Sub

End Class
