Imports System.IO
Imports Xunit

''' <summary>
''' Each test builds its manager from real files on disk, because AddFile refuses any path that does
''' not exist.
''' </summary>
Public Class FileManagerTests

    ''' <summary>
    ''' The names become real files in a new folder, added in the order given, so the list starts in
    ''' that order.
    ''' </summary>
    Private Function ManagerWithFiles(ByVal ParamArray names() As String) As FileManager
        Dim manager As New FileManager()
        AddFiles(manager, names)
        Return manager
    End Function

    ''' <summary>
    ''' The assertions expect each entry's ToString to give the bare file name, not the full path
    ''' that was added.
    ''' </summary>
    Private Function Names(ByVal manager As FileManager) As String()
        Return manager.Files.Select(Function(f) f.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub AddFileListsExistingFilesAndRefusesMissingOnes()
        Dim manager As FileManager = ManagerWithFiles("a.pdf", "b.pdf")
        Assert.Equal({"a.pdf", "b.pdf"}, Names(manager))

        ' The fresh folder is empty, so this path cannot exist.
        Dim missing As String = Path.Combine(NewFolder(), "missing.pdf")
        Dim refused As Exception = Assert.Throws(Of Exception)(Sub() manager.AddFile(missing))
        Assert.Equal("Invalid file: " & missing, refused.Message)
        ' Still two entries: the refused path was not added.
        Assert.Equal(2, manager.Files.Count)
    End Sub

    <Fact>
    Public Sub RemoveFileTakesOnlyThatFile()
        Dim manager As FileManager = ManagerWithFiles("a.pdf", "b.pdf", "c.pdf")
        manager.RemoveFile(manager.Files(1))
        Assert.Equal({"a.pdf", "c.pdf"}, Names(manager))
    End Sub

    <Fact>
    Public Sub MoveFileUpAndDownReorderAndStopAtTheEnds()
        Dim manager As FileManager = ManagerWithFiles("a.pdf", "b.pdf", "c.pdf")
        ' Moving the first file up and the last file down changes nothing.
        manager.MoveFileUp(manager.Files(0))
        manager.MoveFileDown(manager.Files(2))
        Assert.Equal({"a.pdf", "b.pdf", "c.pdf"}, Names(manager))

        ' a,b,c with c moved up gives a,c,b; then a moved down gives c,a,b.
        manager.MoveFileUp(manager.Files(2))
        Assert.Equal({"a.pdf", "c.pdf", "b.pdf"}, Names(manager))
        manager.MoveFileDown(manager.Files(0))
        Assert.Equal({"c.pdf", "a.pdf", "b.pdf"}, Names(manager))
    End Sub

End Class
