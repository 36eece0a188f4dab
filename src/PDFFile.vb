' Wraps one PDF path, building its FileInfo once at construction for existence checks, and shows
' only the file name in list controls.
Imports System.IO

Public Class PDFFile
    Private _FileName As String
    Private _fileInfo As FileInfo

    Public ReadOnly Property FileName As String
        Get
            Return _FileName
        End Get
    End Property

    Public ReadOnly Property FileInfo As FileInfo
        Get
            Return _fileInfo
        End Get
    End Property


    Public Sub New(ByVal theFileNameString As String)
        _FileName = theFileNameString
        _fileInfo = New FileInfo(_FileName)
    End Sub


    Public Overrides Function ToString() As String
        ' Name drops the directory, so C:\docs\a.pdf shows as a.pdf.
        Return _fileInfo.Name
    End Function

End Class
