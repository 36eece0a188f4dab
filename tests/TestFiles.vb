Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes the small files that the tests work on, each test in a folder of its own.
''' </summary>
Friend Module TestFiles

    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "PDFStaplerTests", Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes a small file of each name in a new folder and adds it to the manager, in order.
    ''' </summary>
    Friend Sub AddFiles(ByVal manager As FileManager, ByVal ParamArray names() As String)
        Dim folder As String = NewFolder()
        For Each name As String In names
            File.WriteAllText(Path.Combine(folder, name), name)
            manager.AddFile(Path.Combine(folder, name))
        Next
    End Sub

    ''' <summary>
    ''' Writes a PDF with one page of each size, in order.
    ''' </summary>
    Friend Function MakePDF(ByVal fileName As String, ByVal ParamArray pageSizes() As Rectangle) As String
        Dim document As New Document(pageSizes(0))
        PdfWriter.GetInstance(document, New FileStream(fileName, FileMode.Create))
        document.Open()
        For Each pageSize As Rectangle In pageSizes
            document.SetPageSize(pageSize)
            document.NewPage()
            document.Add(New Paragraph(Path.GetFileName(fileName)))
        Next
        document.Close()
        Return fileName
    End Function

End Module
