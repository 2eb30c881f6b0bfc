Imports System.Runtime.InteropServices

''' <summary>
''' Opens the Linux native of Magick.NET before WinForms' libgdiplus can clash with the glib,
''' cairo and fontconfig it carries: RTLD_DEEPBIND keeps its symbols to itself.
''' </summary>
Public Module MagickNative
    Private Const RTLD_NOW As Integer = 2
    Private Const RTLD_DEEPBIND As Integer = 8

    <DllImport("libdl.so.2")>
    Private Function dlopen(fileName As String, flags As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Must run before the first MagickImage. Does nothing outside Unix.
    ''' </summary>
    Public Sub Load()
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Exit Sub
        Dim arch As String = If(RuntimeInformation.ProcessArchitecture = Architecture.Arm64, "arm64", "x64")
        Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, $"libMagick.Native-Q8-{arch}.dll.so")
        dlopen(file, RTLD_NOW Or RTLD_DEEPBIND)
    End Sub
End Module
