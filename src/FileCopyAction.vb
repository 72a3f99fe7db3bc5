Imports System.IO
Imports System.Threading

''' <summary>
''' Copies one file on its own thread, so the caller can poll hasCompleted and keep the form
''' responsive. A failed copy is kept and reported through hasErrored and Ex, never thrown.
''' </summary>
Public Class FileCopyAction
    Implements IDisposable

    Private sSourceFile As String
    Private sDestinationFile As String
    Private exCopyError As Exception
    Private thCopy As Thread

    Public Sub New(ByVal sourcePath As String, ByVal destinationPath As String)
        sSourceFile = sourcePath
        sDestinationFile = destinationPath
        thCopy = New Thread(AddressOf CopyFile)
        thCopy.IsBackground = True
        thCopy.Start()
    End Sub

    Private Sub CopyFile()
        Try
            File.Copy(sSourceFile, sDestinationFile)
        Catch ex As Exception
            exCopyError = ex
        End Try
    End Sub

    Public Function hasCompleted() As Boolean
        Return Not thCopy.IsAlive
    End Function

    Public Function hasErrored() As Boolean
        Return Not (exCopyError Is Nothing)
    End Function

    Public Function Ex() As Exception
        Return exCopyError
    End Function

    ''' <summary>
    ''' Waits for a copy still under way to end.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        thCopy.Join()
    End Sub

End Class
