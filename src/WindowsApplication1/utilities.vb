' Holds the data for a file download and the event arguments that report its progress and
' completion. DownloadState keeps the source URL, the destination path, a temporary file beside
' it, a starting byte offset and running byte counts. The completion arguments pair a cancel flag
' and any exception with that state. The progress arguments only forward a percentage and a user
' object to the base ProgressChangedEventArgs.
Imports WindowsApplication1
Imports System.ComponentModel
Imports System.IO
Imports System.Security.Cryptography

Namespace WindowsApplication1

    Public NotInheritable Class DownloadFileCompletedEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' All three values are fixed here and exposed only through read-only properties, so
        ''' listeners cannot change the outcome they receive.
        ''' </summary>
        Public Sub New(ByVal canceled As Boolean, ByVal [error] As Exception, ByVal state As DownloadState)
            _canceled = canceled
            _error = [error]
            _state = state
        End Sub
        Private _canceled As Boolean
        Public ReadOnly Property Canceled() As Boolean
            Get
                Return _canceled
            End Get
        End Property
        Private _error As Exception
        Public ReadOnly Property [Error]() As Exception
            Get
                Return _error
            End Get
        End Property

        Private _state As DownloadState
        Public ReadOnly Property State() As DownloadState
            Get
                Return _state
            End Get
        End Property
    End Class

    Public NotInheritable Class DownloadFileProgressChangedEventArgs
        Inherits ProgressChangedEventArgs
        ''' <summary>
        ''' The percentage and user state go to the base class unchanged, and nothing here checks
        ''' that the percentage lies between 0 and 100.
        ''' </summary>
        Public Sub New(ByVal progressPercentage As Integer, ByVal userState As Object)
            MyBase.New(progressPercentage, userState)
        End Sub
    End Class

    Public NotInheritable Class DownloadState

        Public Sub New(ByVal url As String, ByVal destinationPath As String, _
          ByVal rangeStart As Long)
            _rangeStart = rangeStart
            _url = url
            _destinationPath = destinationPath
            ' The temporary path is worked out once from the destination and keeps that value for
            ' the object's lifetime.
            _temporaryPath = GetTempPath(_destinationPath)
        End Sub

        Private Shared Function GetTempPath(ByVal destinationPath As String) As String
            Dim directoryName As String = IO.Path.GetDirectoryName(destinationPath)
            Dim fileName As String = IO.Path.GetFileNameWithoutExtension(destinationPath)
            ' For example, C:\dl\setup.exe gives C:\dl\setup.prog, because the original extension
            ' is dropped; destinations that differ only in extension map to the same temporary
            ' path.
            Dim tempName = String.Concat(fileName, ".prog")
            Return IO.Path.Combine(directoryName, tempName)
        End Function

        Private _destinationPath As String

        Public ReadOnly Property DestinationPath() As String
            Get
                Return _destinationPath
            End Get
        End Property

        Private _currentBytes As Long
        ''' <summary>
        ''' Callers set CurrentBytes and TotalBytes, and ProgressPercentage recomputes from them on
        ''' every read without storing anything.
        ''' </summary>
        Public Property CurrentBytes() As Long
            Get
                Return _currentBytes
            End Get
            Set(ByVal value As Long)
                _currentBytes = value
            End Set
        End Property


        Public ReadOnly Property ProgressPercentage() As Integer
            Get
                ' While TotalBytes is still zero or negative this returns 0, which avoids dividing
                ' by zero.
                If TotalBytes > 0 Then
                    ' For example, 512 of 2048 bytes gives 25; CInt rounds halves to even, and the
                    ' result exceeds 100 if CurrentBytes passes TotalBytes.
                    Return CInt((CDbl(CurrentBytes) / CDbl(TotalBytes)) * 100.0)
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' RangeStart is set only in the constructor and does not enter CurrentBytes or
        ''' ProgressPercentage here.
        ''' </summary>
        Public ReadOnly Property RangeStart() As Long
            Get
                Return _rangeStart
            End Get
        End Property

        Private _rangeStart As Long

        Public ReadOnly Property TemporaryPath() As String
            Get
                Return _temporaryPath
            End Get
        End Property

        Private _temporaryPath As String

        '' <summary>
        ''' Gets the Url being downloaded.
        '' </summary>
        Public ReadOnly Property Url() As String
            Get
                Return _url
            End Get
        End Property
        Private _url As String

        '' <summary>
        ''' Gets or sets the total number of bytes to be transferred.
        '' </summary>
        Public Property TotalBytes() As Long
            Get
                Return _totalBytes
            End Get
            Set(ByVal value As Long)
                _totalBytes = value
            End Set
        End Property
        Private _totalBytes As Long

    End Class
End Namespace
