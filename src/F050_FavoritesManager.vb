' Shows two favorites lists in one ListView, split into two groups, and edits them. Each list is a
' tab-separated text file whose path comes from FaboritesAccess.getFavoritesPath(1 or 2). Load
' restores column widths and window position, reads both files and starts a FileWatcher1. Add,
' edit and remove change only the ListView and set dirty; nothing reaches the files until Save
' rewrites both of them. An item's group header decides which file it is written back to.
Option Explicit On
Option Infer On
Imports System.IO

Public Class F050_FavoritesManager
    ''' <summary>
    ''' Add, edit and remove set this to True. Save clears it just before calling Close, so
    ''' FormClosing skips the discard prompt after a save.
    ''' </summary>
    Public dirty As Boolean = False
    ''' <summary>
    ''' Created in Load and stopped at the start of FormClosing. It is restarted if the user cancels
    ''' the close.
    ''' </summary>
    Dim fw1 As FileWatcher1 = Nothing
    ''' <summary>
    ''' Holds a single folder image at index 0, which every item in both groups uses.
    ''' </summary>
    Dim imageList1 As New ImageList

    Private Sub F050_FavoritesManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first icon becomes the form icon; the second is added to imageList1 as the item
        ' image.
        Dim EICflist As New ExtractIconEx("%SystemRoot%\System32\shell32.dll", 43)
        Dim EICfolder As New ExtractIconEx("%SystemRoot%\System32\shell32.dll", 3)

        Me.Icon = EICflist.LargeIcon
        Me.Text = "お気に入りの管理"

        Call Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Call Me.SetStyle(ControlStyles.UserPaint, True)
        Call Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.MaximizeBox = False '最大化ボタンの無効化
        Me.MinimizeBox = False '最小化ボタンの無効化
        ' Taken from the designer size before LoadWinPos runs, so the user cannot shrink the form
        ' below its layout.
        Me.MinimumSize = Me.Size
        Me.CancelButton = Me.BtnCancel

        imageList1.Images.Add(EICfolder.LargeIcon.ToBitmap)

        With ListView1
            .View = View.Details
            .Columns.Add("パス", 300, HorizontalAlignment.Left)
            .Columns.Add("追加日", 250, HorizontalAlignment.Left)
            ' Set other ListView properties.
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
            .SmallImageList = imageList1
            .LargeImageList = imageList1
            ' group1 and group2 are field initialisers, so they already exist when Load runs.
            .Groups.Add(group1)
            .Groups.Add(group2)
        End With

        ' Must run after the columns are added, because iniLoad walks ListView1.Columns by index.
        iniLoad()
        WinPos.LoadWinPos(Me)

        loadFavorite()
        setEnabled()

        fw1 = New FileWatcher1
        fw1.startWatcher(Me)

    End Sub

    Private Sub F050_FavoritesManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        fw1.stopWatcher()

        If dirty Then
            ' OK lets the close go on and drops unsaved changes. Cancel keeps the form open and
            ' restarts the watcher stopped above.
            If MsgBox("設定を保存せずに終了します。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Cancel Then
                'FormClosingEventArgsの*Cancel*プロパティをTrueにすると、フォームは閉じられない
                e.Cancel = True
                fw1.startWatcher(Me)
                Return
            End If
        End If

        iniSave()
        ' The form is hidden first so the state changes are not seen before SaveWinPos records the
        ' window.
        Me.Visible = False
        Me.WindowState = FormWindowState.Maximized
        Me.WindowState = FormWindowState.Normal
        WinPos.SaveWinPos(Me)

    End Sub

    ''' <summary>
    ''' Reads each column width from section FavoritesList, keyed by column index. Defaults are 350
    ''' and 183; for example, with no key "0" stored, column 0 gets 350. CInt throws if a stored
    ''' value is not numeric.
    ''' </summary>
    Private Sub iniLoad()
        Dim i As Integer = 0
        Dim w As Integer
        For Each col As ColumnHeader In ListView1.Columns
            Select Case i
                Case 0
                    w = 350
                Case 1
                    w = 183
            End Select
            col.Width = CInt(IniContlol.GetIniData(IniContlol.GetIniPath(), "FavoritesList", i.ToString, w.ToString))
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Writes the widths under the same index keys that iniLoad reads.
    ''' </summary>
    Private Sub iniSave()
        Dim i As Integer = 0
        For Each col As ColumnHeader In ListView1.Columns
            IniContlol.SetIniData(IniContlol.GetIniPath(), "FavoritesList", i.ToString, col.Width.ToString)
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' List index 0 (file 1) fills group1 and index 1 (file 2) fills group2. Each line is split on
    ''' a tab into path and added date, and a missing file just leaves its group empty.
    ''' </summary>
    Public Sub loadFavorite()
        Dim lists As New List(Of String)
        Dim work2() As String

        lists.Add(FaboritesAccess.getFavoritesPath(1))
        lists.Add(FaboritesAccess.getFavoritesPath(2))

        ListView1.Items.Clear()
        For i As Integer = 0 To 1
            If File.Exists(lists(i)) Then
                For Each w As String In File.ReadAllLines(lists(i), enc)
                    work2 = w.Split(vbTab)
                    Dim x As New ListViewItem(work2(0), 0)
                    x.SubItems.Add(work2(1))
                    If i = 0 Then
                        x.Group = group1
                    Else
                        x.Group = group2
                    End If

                    ListView1.Items.Add(x)
                Next
            End If
        Next

        ' Sort the items in the list in ascending order.
        ' 第１列の昇順にソート
        ListView1.ListViewItemSorter = New ListViewItemComparer(0, True)
        ListView1.Sort()

        ' Primes the toggle state left by this ascending sort. A first click on column 0 then
        ' sorts descending instead of repeating the ascending order.
        old_column_no = 0
        column_no(0) = 1
    End Sub

    Private Sub BtnAdd1_Click(sender As Object, e As EventArgs) Handles BtnAdd1.Click
        ItemAdd(1)
    End Sub
    Private Sub BtnAdd2_Click(sender As Object, e As EventArgs) Handles BtnAdd2.Click
        ItemAdd(2)
    End Sub

    ''' <summary>
    ''' iFileId, 1 or 2, picks both the target group and the INI key CullentDirectory1 or
    ''' CullentDirectory2 that remembers the last folder. The default starting folder is My
    ''' Pictures.
    ''' </summary>
    Private Sub ItemAdd(iFileId As Integer)
        Dim strDir As String = IniContlol.GetIniData(IniContlol.GetIniPath(), "F020", "CullentDirectory" & iFileId.ToString, System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures))
        Dim strPath As String

        Using dlg As New System.Windows.Forms.FolderBrowserDialog()
            With dlg
                .RootFolder = Environment.SpecialFolder.Desktop
                ' Trims any trailing backslashes and appends exactly one.
                .SelectedPath = getValidDir(strDir, "").TrimEnd("\"c) & "\"
                ' Shows the dialog again as long as the chosen path is already in the same group.
                ' Cancelling at any point leaves the list unchanged.
                Do
                    If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                    strPath = .SelectedPath
                    If Not doubleCheck(strPath, iFileId) Then Exit Do
                    MsgBox("このパスは既に登録されています。", MsgBoxStyle.Critical)
                    .SelectedPath = getValidDir(strPath, "").TrimEnd("\"c) & "\"
                Loop
            End With

            Dim lvItem As New ListViewItem(strPath.TrimEnd("\"c), 0)
            lvItem.SubItems.Add(Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))
            If iFileId = 1 Then
                lvItem.Group = group1
            Else
                lvItem.Group = group2
            End If

            ListView1.Items.Add(lvItem)
            ' The remembered folder goes to the INI file right away, even if the list is never
            ' saved.
            IniContlol.SetIniData(IniContlol.GetIniPath(), "F020", "CullentDirectory" & iFileId.ToString, strPath)

            dirty = True
        End Using

    End Sub

    ''' <summary>
    ''' Replaces the selected item's path and resets its date to now. The group header decides which
    ''' group doubleCheck searches and which INI key gets updated.
    ''' </summary>
    Private Sub ItemEdit(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub

        Dim strPath1 As String = ListView1.SelectedItems(0).Text
        Dim strDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        Dim strPath2 As String
        Dim iFileID As Integer
        If ListView1.SelectedItems(0).Group.Header = group1.Header Then
            iFileID = 1
        Else
            iFileID = 2
        End If

        Using dlg As New System.Windows.Forms.FolderBrowserDialog()
            With dlg
                .RootFolder = Environment.SpecialFolder.Desktop
                ' Starts at the item's current path, with My Pictures passed to getValidDir as the
                ' fallback.
                .SelectedPath = getValidDir(strPath1, strDir).TrimEnd("\"c) & "\"
                Do
                    If .ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                    strPath2 = .SelectedPath
                    If Not doubleCheck(strPath2, iFileID) Then Exit Do
                    MsgBox("このパスは既に登録されています。", MsgBoxStyle.Critical)
                    .SelectedPath = getValidDir(strPath2, "").TrimEnd("\"c) & "\"
                Loop
            End With

            ListView1.SelectedItems(0).Text = strPath2.TrimEnd("\"c)
            ListView1.SelectedItems(0).SubItems(1).Text = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
            IniContlol.SetIniData(IniContlol.GetIniPath(), "F020", "CullentDirectory" & iFileID.ToString, strPath2)

            dirty = True
        End Using

    End Sub

    ''' <summary>
    ''' Only the first selected item is removed; MultiSelect is off, so there is at most one.
    ''' </summary>
    Private Sub BtnRemove_Click(sender As Object, e As EventArgs) Handles BtnRemove.Click
        If ListView1.SelectedItems.Count > 0 Then
            ListView1.SelectedItems(0).Remove()
            dirty = True
        End If
    End Sub
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        setEnabled()
    End Sub
    ''' <summary>
    ''' Double-clicking a selected row edits it. Double-clicking empty space adds to group 1.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        If ListView1.SelectedItems.Count > 0 Then
            BtnEdit.PerformClick()
        Else
            BtnAdd1.PerformClick()
        End If
    End Sub

    'ソートの昇順・降順トグル用
    Dim column_no(4) As Integer
    ''' <summary>
    ''' -1 means no column has been clicked yet; loadFavorite sets it to 0.
    ''' </summary>
    Dim old_column_no As Integer = -1
    ''' <summary>
    ''' Both headers act as group identity in ItemEdit, doubleCheck and Save, so they must stay
    ''' different from each other.
    ''' </summary>
    Dim group1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("入力", System.Windows.Forms.HorizontalAlignment.Left)
    Dim group2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("出力", System.Windows.Forms.HorizontalAlignment.Left)

    ''' <summary>
    ''' A click on a new column sorts it ascending; further clicks on the same column alternate.
    ''' Example: click column 1, reset flag to 0, sort ascending, flag becomes 1; click it again,
    ''' sort descending, flag becomes 0. Assigning ListViewItemSorter triggers the sort.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '同じ列が押されていない場合は、昇順・降順フラグをクリアする
        If e.Column <> old_column_no Then column_no(e.Column) = 0
        old_column_no = e.Column

        If column_no(e.Column) = 0 Then
            ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, True)
            column_no(e.Column) = 1
        Else
            ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, False)
            column_no(e.Column) = 0
        End If
    End Sub

    ''' <summary>
    ''' Called after loading and whenever the selection changes, so Edit and Remove work only with a
    ''' selected row.
    ''' </summary>
    Private Sub setEnabled()
        If ListView1.SelectedItems.Count > 0 Then
            BtnEdit.Enabled = True
            BtnRemove.Enabled = True
        Else
            BtnEdit.Enabled = False
            BtnRemove.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True when an item with exactly this text is in the group for iFileId. The same path
    ''' in the other group is allowed.
    ''' </summary>
    Private Function doubleCheck(iPath1 As String, iFileId As Integer) As Boolean
        doubleCheck = False
        For Each w As ListViewItem In ListView1.Items
            If w.Text = iPath1 Then
                If iFileId = 1 Then
                    If w.Group.Header <> group1.Header Then Continue For
                    doubleCheck = True
                    Exit Function
                Else
                    If w.Group.Header <> group2.Header Then Continue For
                    doubleCheck = True
                    Exit Function
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Rewrites each favorites file from the items whose header matches its group, in current
    ''' display order. A group with no items produces an empty file.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim lists As New List(Of String)
        Dim group_header As New List(Of String)

        'Ｆ１１０より
        lists.Add(FaboritesAccess.getFavoritesPath(1))
        lists.Add(FaboritesAccess.getFavoritesPath(2))


        group_header.Add(group1.Header)

        group_header.Add(group2.Header)

        For i As Integer = 0 To 1
            ' Append is False, so each file is overwritten, not extended.
            Using sw As New StreamWriter(lists(i), False, enc)

                For Each x As ListViewItem In ListView1.Items
                    If x.Group.Header = group_header(i) Then
                        ' This is the same tab-separated format that loadFavorite reads.
                        sw.WriteLine(Join({x.Text, x.SubItems(1).Text}, vbTab))
                    End If
                Next
            End Using
        Next

        ' Cleared before Close so FormClosing saves the column widths without asking.
        dirty = False
        Me.Close()

    End Sub
End Class
