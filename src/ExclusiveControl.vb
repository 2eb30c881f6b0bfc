Imports System.IO

''' <summary>
''' Holds a folder for one run with an open lock file inside it.
''' </summary>
Public Class ExclusiveControl
    Private Const LockFileName As String = "TALTARIA.lock"
    Private lockStream As FileStream

    ''' <summary>
    ''' True takes the lock and returns False when another holds it; False releases this one's
    ''' lock and removes the file.
    ''' </summary>
    Public Function directoryLock(folder As String, lock As Boolean) As Boolean
        Dim lockPath As String = Path.Combine(folder, LockFileName)
        If lock Then
            Try
                lockStream = New FileStream(lockPath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                Return True
            Catch ex As IOException
                Return False
            End Try
        End If
        If lockStream Is Nothing Then Return False
        lockStream.Close()
        lockStream = Nothing
        File.Delete(lockPath)
        Return True
    End Function
End Class
