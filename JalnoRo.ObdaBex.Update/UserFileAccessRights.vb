''' <summary>
''' Whether the current user may write a file, as the updater asks before overwriting it.
''' </summary>
Public Class UserFileAccessRights
    Private ReadOnly _Path As String

    Public Sub New(ByVal Path As String)
        _Path = Path
    End Sub

    ''' <summary>
    ''' True when the file can be opened for writing; the file itself is left unchanged.
    ''' </summary>
    Public Function canWrite() As Boolean
        Try
            If (IO.File.GetAttributes(_Path) And IO.FileAttributes.ReadOnly) <> 0 Then Return False
            Using s As New IO.FileStream(_Path, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
