Imports ImageMagick

''' <summary>
''' Main window: it gathers the input and output folders and the conversion settings, checks them
''' and hands them to F030_Convert; the folder boxes offer the favorites, and a dropped folder is
''' routed through F020_Selecter.
''' </summary>
Public Class F010_Main
    ''' <summary>
    ''' The extensions of the output formats. Only the input folder's files with one of them are
    ''' converted.
    ''' </summary>
    Private ReadOnly imageExtensions As String() = {"jpg", "jpeg", "png", "bmp", "gif", "tif", "tiff", "webp"}

    Private Sub F010_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The format box's text is later parsed as a MagickFormat name, so its items must match
        ' the enum names exactly.
        cbFormat.SelectedIndex = 0
        ' 0 leaves F030's AutoOrient in force.
        cbRotate.SelectedIndex = 0
        ' Maximum is set before Value so the value assigned next lies inside the range; the
        ' default is one thread per processor, e.g. 8 on an eight-core machine.
        nudThreads.Maximum = Environment.ProcessorCount
        nudThreads.Value = nudThreads.Maximum
        loadFavorites()
    End Sub

    'お気に入りをフォルダの候補にする
    Private Sub loadFavorites()
        fillFolderList(cbInput, 1)
        fillFolderList(cbOutput, 2)
    End Sub

    Private Sub fillFolderList(box As ComboBox, id As Integer)
        ' The current text is saved and restored around the reload so a path already entered
        ' survives clearing the items; a missing favorites file just leaves the list empty.
        Dim text As String = box.Text
        Dim favorites As String = FaboritesAccess.getFavoritesPath(id)
        box.Items.Clear()
        If IO.File.Exists(favorites) Then
            ' Each line is "path<TAB>date", as F050 writes it.
            For Each line As String In IO.File.ReadAllLines(favorites, enc)
                ' A line without a tab is taken whole.
                box.Items.Add(line.Split(vbTab)(0))
            Next
        End If
        box.Text = text
    End Sub

    Private Sub F010_Main_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        ' Anything but a file drop keeps the default effect, so the form refuses it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    'ドロップされたフォルダの設定先を選ばせる
    Private Sub F010_Main_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        ' Only the first dropped item counts, and it must be a folder; a dropped file is ignored
        ' without a message.
        Dim path As String = CType(e.Data.GetData(DataFormats.FileDrop), String())(0)
        If Not IO.Directory.Exists(path) Then Exit Sub
        Using dialog1 As New F020_Selecter
            dialog1.txPath1.Text = path
            ' Only OK sets the path; Cancel, the title-bar close button and Alt+F4 return Cancel.
            If dialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If dialog1.chInput.Checked OrElse dialog1.chBoth.Checked Then cbInput.Text = path
            If dialog1.chOutput.Checked OrElse dialog1.chBoth.Checked Then cbOutput.Text = path
        End Using
    End Sub

    Private Sub btConvert_Click(sender As Object, e As EventArgs) Handles btConvert.Click
        ' The checks run in this order and each stops at the first failure, so at most one message
        ' shows; the output folder only has to be non-blank, not to exist.
        If Not IO.Directory.Exists(cbInput.Text) Then
            MsgBox("入力フォルダがありません。", MsgBoxStyle.Exclamation, Me.Name)
            Exit Sub
        End If
        If cbOutput.Text.Trim() = "" Then
            MsgBox("出力フォルダを指定してください。", MsgBoxStyle.Exclamation, Me.Name)
            Exit Sub
        End If
        ' F030 reads files(0), so it opens only with at least one image.
        Dim files As String() = IO.Directory.GetFiles(cbInput.Text).Where(Function(f) imageExtensions.Contains(IO.Path.GetExtension(f).TrimStart("."c).ToLower())).ToArray()
        ' Only the top level of the input folder was scanned, and extensions compare without case,
        ' so "A.JPG" matches "jpg".
        If files.Length = 0 Then
            MsgBox("変換する画像がありません。", MsgBoxStyle.Exclamation, Me.Name)
            Exit Sub
        End If
        Using dialog1 As New F030_Convert
            dialog1.files = files
            dialog1.outDir = cbOutput.Text
            ' Enum.Parse here is case-sensitive, and CLng below needs the rotate text to be
            ' numeric; the DPI is passed on as raw text.
            dialog1.imageFormat = CType([Enum].Parse(GetType(MagickFormat), cbFormat.Text), MagickFormat)
            dialog1.quality = CInt(nudQuality.Value)
            dialog1.rotate = CLng(cbRotate.Text)
            dialog1.dpi = txDpi.Text
            dialog1.threadCount = CInt(nudThreads.Value)
            dialog1.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btFavorites_Click(sender As Object, e As EventArgs) Handles btFavorites.Click
        Using dialog1 As New F050_FavoritesManager
            dialog1.ShowDialog(Me)
        End Using
        ' Reloaded whether the manager saved or cancelled, so the boxes follow the files on disk.
        loadFavorites()
    End Sub

    Private Sub btAbout_Click(sender As Object, e As EventArgs) Handles btAbout.Click
        Using dialog1 As New F990_About
            dialog1.ShowDialog(Me)
        End Using
    End Sub
End Class
