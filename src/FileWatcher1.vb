Imports System.IO

''' <summary>
''' Reloads the favorites manager's list when a favorites file changes on disk, unless the
''' manager holds unsaved changes.
''' </summary>
Public Class FileWatcher1
    Private watcher As FileSystemWatcher
    Private form As F050_FavoritesManager

    Public Sub startWatcher(form As F050_FavoritesManager)
        Me.form = form
        watcher = New FileSystemWatcher(Path.GetDirectoryName(FaboritesAccess.getFavoritesPath(1)))
        AddHandler watcher.Changed, AddressOf onChanged
        AddHandler watcher.Created, AddressOf onChanged
        AddHandler watcher.Deleted, AddressOf onChanged
        AddHandler watcher.Renamed, AddressOf onChanged
        watcher.EnableRaisingEvents = True
    End Sub

    Public Sub stopWatcher()
        If watcher Is Nothing Then Exit Sub
        watcher.EnableRaisingEvents = False
        watcher.Dispose()
        watcher = Nothing
    End Sub

    Private Sub onChanged(sender As Object, e As FileSystemEventArgs)
        ' Only the two favorites files count; the ini beside them changes too.
        If e.FullPath <> FaboritesAccess.getFavoritesPath(1) AndAlso e.FullPath <> FaboritesAccess.getFavoritesPath(2) Then Exit Sub
        If Not form.IsHandleCreated Then Exit Sub
        Try
            ' dirty is read on the UI thread, where the manager changes it.
            form.BeginInvoke(New MethodInvoker(Sub() If Not form.dirty Then form.loadFavorite()))
        Catch ex As InvalidOperationException
            ' The form closed between the check and the call.
        End Try
    End Sub
End Class
