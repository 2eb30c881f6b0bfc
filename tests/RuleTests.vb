Imports System.Reflection

''' <summary>
''' What the workflows rest on: the ini, the folder lock, the favorites files and the main
''' window's checks before a conversion.
''' </summary>
Public Class RuleTests
    Inherits UiTest

    <Fact>
    Public Sub IniKeepsEachValueAndF050LayoutComesBack()
        Dim ini As String = IniContlol.GetIniPath()
        Assert.Equal("none", IniContlol.GetIniData(ini, "A", "x", "none"))
        ' After these calls the file reads [A], x=4, y=3, [B], x=2: the second set of A.x replaces
        ' its line, and A.y goes in before [B] because a new key joins the end of its own section.
        IniContlol.SetIniData(ini, "A", "x", "1")
        IniContlol.SetIniData(ini, "B", "x", "2")
        IniContlol.SetIniData(ini, "A", "y", "3")
        IniContlol.SetIniData(ini, "A", "x", "4")
        Assert.Equal({"4", "3", "2"}, {IniContlol.GetIniData(ini, "A", "x", ""), IniContlol.GetIniData(ini, "A", "y", ""), IniContlol.GetIniData(ini, "B", "x", "")})

        ' Both openings are closed with Cancel, yet the second sees the column width and bounds
        ' the first left, so the layout is stored on close whatever the button.
        Dim opened As New List(Of String)
        Using main As New F010_Main, dialogs As New DialogHandler(
            Sub(f)
                Dim manager As F050_FavoritesManager = CType(f, F050_FavoritesManager)
                opened.Add($"{manager.ListView1.Columns(0).Width} {manager.Bounds}")
                manager.ListView1.Columns(0).Width = 222
                manager.Bounds = New Rectangle(40, 50, 700, 500)
                manager.BtnCancel.PerformClick()
            End Sub)
            main.Show()
            main.btFavorites.PerformClick()
            main.btFavorites.PerformClick()
        End Using
        Assert.Equal("222 {X=40,Y=50,Width=700,Height=500}", opened(1))
    End Sub

    <Fact>
    Public Sub FolderLockHoldsUntilReleased()
        ' The second holder is refused while the first's stream is open; after release the lock
        ' file is deleted, leaving the work folder empty.
        Dim first As New ExclusiveControl, second As New ExclusiveControl
        Assert.True(first.directoryLock(work, True))
        Assert.False(second.directoryLock(work, True))
        first.directoryLock(work, False)
        Assert.True(second.directoryLock(work, True))
        second.directoryLock(work, False)
        Assert.Empty(Directory.GetFiles(work))
    End Sub

    <Fact>
    Public Sub FavoritesFollowTheDiskUnlessUnsavedAndRememberTheLastFolder()
        WriteFavorites(1, "/in/a")
        Dim picked As String = MakeFolder("picked")
        Dim counts As New List(Of Integer)
        Using main As New F010_Main, dialogs As New DialogHandler(
            Sub(f)
                Dim manager As F050_FavoritesManager = TryCast(f, F050_FavoritesManager)
                If manager Is Nothing Then
                    ' Mono's folder browser: pick a folder, then OK.
                    Dim tree As TreeView = f.Controls.OfType(Of TreeView).First()
                    ' Mono's folder browser keeps its dialog in a private TreeView field; setting
                    ' SelectedPath there stands for clicking a folder.
                    CType(tree.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tree), FolderBrowserDialog).SelectedPath = picked
                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                    Exit Sub
                End If
                WriteFavorites(1, "/in/a", "/in/b")
                WaitFor(Function() manager.ListView1.Items.Count = 2)
                counts.Add(manager.ListView1.Items.Count)
                ' The manager lists each group sorted, so item 0 is /in/a; after its removal the
                ' list holds unsaved changes, so the next disk write must not reload it.
                manager.ListView1.Items(0).Selected = True
                manager.BtnRemove.PerformClick()
                WriteFavorites(1, "/in/a", "/in/b", "/in/c")
                ' This wait runs out its two seconds, since the count should stay at 1; the count
                ' is recorded either way.
                WaitFor(Function() manager.ListView1.Items.Count <> 1)
                counts.Add(manager.ListView1.Items.Count)
                manager.BtnAdd1.PerformClick()
                manager.BtnSave.PerformClick()
            End Sub)
            main.Show()
            main.btFavorites.PerformClick()
        End Using
        Assert.Equal({2, 1}, counts)
        Assert.Equal({"/in/b", picked}, File.ReadAllLines(FaboritesAccess.getFavoritesPath(1)).Select(Function(l) l.Split(vbTab)(0)))
        ' The folder picked for adding is remembered in the ini under the F020 section.
        Assert.Equal(picked, IniContlol.GetIniData(IniContlol.GetIniPath(), "F020", "CullentDirectory1", ""))
    End Sub

    <Fact>
    Public Sub MainWindowRefusesToConvertWithoutInputImagesOrOutput()
        Dim noImage As String = MakeFolder("text")
        File.WriteAllText(Path.Combine(noImage, "notes.txt"), "x")
        Dim withImage As String = MakeFolder("image")
        MakeImage(withImage, "a.png", 4, 4)
        Dim progressOpened As Boolean = False
        Using main As New F010_Main, dialogs As New DialogHandler(Sub(f) progressOpened = True)
            main.Show()
            ' Each pass trips one check: a missing input folder, a folder with no images, then
            ' images with a blank output; the handler's action only fires for modal forms that are
            ' not message boxes, so the progress window must never open.
            For Each folders As String() In {({Path.Combine(work, "missing"), "out"}), ({noImage, "out"}), ({withImage, ""})}
                main.cbInput.Text = folders(0)
                main.cbOutput.Text = folders(1)
                main.btConvert.PerformClick()
            Next
            Assert.Equal({"入力フォルダがありません。", "変換する画像がありません。", "出力フォルダを指定してください。"}, dialogs.Messages)
        End Using
        Assert.False(progressOpened)
    End Sub
End Class
