Imports System.Runtime.InteropServices

''' <summary>
''' The large icon at an index of an icon file, through shell32's ExtractIconEx. Where shell32
''' cannot be loaded (Mono on Linux) it falls back to a stock icon.
''' </summary>
Public Class ExtractIconEx
    Public ReadOnly Property LargeIcon As Icon

    <DllImport("shell32.dll", CharSet:=CharSet.Unicode, EntryPoint:="ExtractIconExW")>
    Private Shared Function NativeExtractIconEx(file As String, index As Integer, ByRef large As IntPtr, ByRef small As IntPtr, count As Integer) As Integer
    End Function

    Public Sub New(file As String, index As Integer)
        Dim large As IntPtr = IntPtr.Zero
        Dim small As IntPtr = IntPtr.Zero
        Try
            NativeExtractIconEx(Environment.ExpandEnvironmentVariables(file), index, large, small, 1)
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
        End Try
        If large = IntPtr.Zero Then
            LargeIcon = SystemIcons.WinLogo
        Else
            LargeIcon = Icon.FromHandle(large)
        End If
    End Sub
End Class
