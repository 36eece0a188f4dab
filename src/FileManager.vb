' Keeps the user's PDF files in a BindingList whose order is the merge order, so bound list
' controls follow adds, removals and moves through the list's own change notifications. Only
' replacing the whole list through Files raises PropertyChanged.
Imports System.ComponentModel

Public Class FileManager
    Implements System.ComponentModel.INotifyPropertyChanged

    Private _files As New BindingList(Of PDFFile)
    Public Event PropertyChanged(ByVal sender As Object, _
ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Public Property Files As BindingList(Of PDFFile)
        Get
            Return _files
        End Get
        Set(ByVal value As BindingList(Of PDFFile))
            _files = value
            OnPropertyChanged("Files")
        End Set
    End Property
    Public Sub AddFile(ByVal theFile As String)
        Dim aFile As New PDFFile(theFile)
        ' The path must name an existing file; otherwise nothing is added and the caller gets an
        ' exception naming the path.
        If aFile.FileInfo.Exists Then
            Files.Add(aFile)
        Else
            Throw New Exception("Invalid file: " & theFile)
        End If

    End Sub
    Public Sub RemoveFile(ByVal theFile As PDFFile)
        Files.Remove(theFile)
    End Sub

    Public Sub MoveFileUp(ByVal theSelectedFile As PDFFile)
        Dim FileIndex As Integer = Files.IndexOf(theSelectedFile)
        Dim newFileIndex As Integer
        ' The first item stays at index 0, so moving it up removes it and reinserts it in the same
        ' place.
        If (FileIndex >= 1) Then
            newFileIndex = FileIndex - 1
        Else
            newFileIndex = FileIndex
        End If
        Files.Remove(theSelectedFile)
        Files.Insert(newFileIndex, theSelectedFile)
    End Sub
    Public Sub MoveFileDown(ByVal theSelectedFile As PDFFile)
        Dim FileIndex As Integer = Files.IndexOf(theSelectedFile)
        Dim newFileIndex As Integer
        ' For three files, index 1 becomes 2; after the removal two items remain, so inserting at
        ' 2 appends it. The last item stays where it is.
        If (FileIndex < Files.Count - 1) Then
            newFileIndex = FileIndex + 1
        Else
            newFileIndex = FileIndex
        End If
        Files.Remove(theSelectedFile)
        Files.Insert(newFileIndex, theSelectedFile)
    End Sub

    Public Sub New()

    End Sub

    Public Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        ' DoEvents lets the form process pending messages so bound controls can repaint before the
        ' caller continues.
        Application.DoEvents()
    End Sub

End Class
