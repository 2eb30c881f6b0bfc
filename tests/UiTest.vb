Imports System.Reflection
Imports System.Threading

''' <summary>
''' What every test shares: a temporary application-data folder, so no test reads or writes a
''' user's ini or favorites; the exe's folder as working directory, as the start command gives it;
''' the Magick native opened as the program's Startup opens it; and the WinForms synchronization
''' context that Application.Run gives the program.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Private Shared ReadOnly configHome As String = startAsTheProgram()
    Protected ReadOnly work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly oldContext As SynchronizationContext = SynchronizationContext.Current

    Private Shared Function startAsTheProgram() As String
        Dim home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", home)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        MagickNative.Load()
        Return home
    End Function

    Protected Sub New()
        Dim config As String = Path.Combine(configHome, "TALTARIA")
        If Directory.Exists(config) Then Directory.Delete(config, True)
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SynchronizationContext.SetSynchronizationContext(oldContext)
        Directory.Delete(work, True)
    End Sub

    Protected Const favoriteDate As String = "2025/01/02 03:04:05"

    Protected Shared Sub WriteFavorites(id As Integer, ParamArray paths As String())
        File.WriteAllLines(FaboritesAccess.getFavoritesPath(id), paths.Select(Function(p) p & vbTab & favoriteDate))
    End Sub

    Protected Function MakeFolder(name As String) As String
        Return Directory.CreateDirectory(Path.Combine(work, name)).FullName
    End Function

    Protected Shared Sub MakeImage(folder As String, name As String, width As Integer, height As Integer)
        Using image As New MagickImage(MagickColors.Red, width, height)
            image.Write(Path.Combine(folder, name))
        End Using
    End Sub

    ''' <summary>
    ''' Hands a dropped folder to the form as Windows Forms does.
    ''' </summary>
    Protected Shared Sub DropFolder(target As Form, folder As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {folder})
        Dim args As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Pumps the UI thread until the condition holds or two seconds have passed.
    ''' </summary>
    Protected Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If watch.ElapsedMilliseconds > 2000 Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function
End Class

''' <summary>
''' Answers the dialogs a workflow opens, from a timer on the test's UI thread: a message box is
''' answered with its first button (OK, Yes) and its text kept; each other modal form is handed
''' once to the test's action.
''' </summary>
Public Class DialogHandler
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly act As Action(Of Form)
    Private ReadOnly known As New HashSet(Of Form)
    Private WithEvents timer1 As New Windows.Forms.Timer With {.Interval = 100}

    Public Sub New(Optional act As Action(Of Form) = Nothing)
        Me.act = act
        known.UnionWith(Application.OpenForms.Cast(Of Form))
        timer1.Start()
    End Sub

    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal OrElse Not known.Add(f) Then Continue For
            Dim type As Type = f.GetType()
            If type.Name = "MessageBoxForm" Then
                Messages.Add(CStr(type.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.BeginInvoke(New MethodInvoker(AddressOf CType(type.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button())(0).PerformClick))
            ElseIf act IsNot Nothing Then
                f.BeginInvoke(New MethodInvoker(Sub() act(f)))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer1.Dispose()
    End Sub
End Class
