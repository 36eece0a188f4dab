''' <summary>
''' Holds the outcome that the background job hands back through e.Result. The open flag and output
''' path are fixed when the job starts, while the exception fields stay settable so a failed merge
''' can mark itself afterwards. The completion handler checks ExceptionRaised first to choose
''' between opening the file and showing an error.
''' </summary>
Public Class BackgroundWorkerComplete
    Private _openFile As Boolean
    Private _fileToOpen As String
    Private _exceptionRaised As Boolean
    Private _raisedException As Exception

    Public ReadOnly Property OpenFile As Boolean
        Get
            Return _openFile
        End Get
    End Property

    Public ReadOnly Property FileToOpen As String
        Get
            Return _fileToOpen
        End Get
    End Property

    Public Property ExceptionRaised As Boolean
        Get
            Return _exceptionRaised
        End Get
        Set(ByVal value As Boolean)
            _exceptionRaised = value
        End Set
    End Property

    Public Property RaisedException As Exception
        Get
            Return _raisedException
        End Get
        Set(ByVal value As Exception)
            _raisedException = value
        End Set
    End Property

    Public Sub New(ByVal OpenFile As Boolean, ByVal theFileToOpen As String)
        _openFile = OpenFile
        _fileToOpen = theFileToOpen
    End Sub
End Class
