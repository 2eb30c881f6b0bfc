Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' One test for each thing a user does, run from the main window as a user runs it.
''' </summary>
Public Class WorkflowTests
    Inherits UiTest

    ''' <summary>
    ''' Builds the main form as the application framework does at start, calling its protected
    ''' OnCreateMainForm by reflection and reading MainForm, without running a message loop; Show
    ''' triggers Load, which fills both boxes from the favorites files.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheMainWindowWithTheFavorites()
        WriteFavorites(1, "/in/a")
        WriteFavorites(2, "/out/b")
        Dim app As New Global.TALTARIA.My.MyApplication()
        Dim baseType As Type = GetType(WindowsFormsApplicationBase)
        baseType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Using main As F010_Main = CType(baseType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), F010_Main)
            main.Show()
            Assert.Equal({"/in/a"}, main.cbInput.Items.Cast(Of String))
            Assert.Equal({"/out/b"}, main.cbOutput.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' A new main window for each of five choices; the boxes start as in0 and out0 so only a box
    ''' the drop set equals the work folder, giving input only, output only, both, then nothing for
    ''' Cancel and for a plain close.
    ''' </summary>
    <Fact>
    Public Sub DroppedFolderGoesWhereTheSelecterSays()
        Dim results As New List(Of String)
        For Each choice As String In {"入力", "出力", "入出力（両方）", "Cancel", "Close"}
            Dim shown As String = Nothing
            Using main As New F010_Main, dialogs As New DialogHandler(
                Sub(f)
                    Dim selecter As F020_Selecter = CType(f, F020_Selecter)
                    shown = selecter.txPath1.Text
                    ' Cancel and Close match no radio text, so they take the other branches.
                    Dim radio As RadioButton = {selecter.chInput, selecter.chOutput, selecter.chBoth}.FirstOrDefault(Function(r) r.Text = choice)
                    If choice = "Close" Then
                        ' What the title-bar close button and Alt+F4 do.
                        selecter.Close()
                    ElseIf radio Is Nothing Then
                        selecter.btCancel.PerformClick()
                    Else
                        radio.Checked = True
                        selecter.btAccept.PerformClick()
                    End If
                End Sub)
                main.Show()
                main.cbInput.Text = "in0"
                main.cbOutput.Text = "out0"
                ' DropFolder calls OnDragDrop directly; the selecter's ShowDialog blocks until the
                ' handler's timer hands the form to the action.
                DropFolder(main, work)
                Assert.Equal(work, shown)
                results.Add($"{main.cbInput.Text = work} {main.cbOutput.Text = work}")
            End Using
        Next
        Assert.Equal({"True False", "False True", "True True", "False False", "False False"}, results)
    End Sub

    <Fact>
    Public Sub ConvertWritesTheChosenFormatRotationAndDpi()
        Dim input As String = MakeFolder("in")
        ' a.png becomes a.jpg, while b.gif and b.bmp, sharing a base name, come out as b.gif.jpg
        ' and b.bmp.jpg instead of overwriting each other.
        MakeImage(input, "a.png", 40, 30)
        MakeImage(input, "b.gif", 20, 10)
        MakeImage(input, "b.bmp", 20, 10)
        Dim output As String = Path.Combine(work, "out")
        Using main As New F010_Main, dialogs As New DialogHandler()
            main.Show()
            main.cbInput.Text = input
            main.cbOutput.Text = output
            main.cbFormat.SelectedItem = "Jpeg"
            ' A 90 degree turn swaps 40x30 to 30x40, which the check on a.jpg reads back together
            ' with the 150 DPI density.
            main.cbRotate.SelectedItem = "90"
            main.txDpi.Text = "150"
            main.btConvert.PerformClick()
            ' Only the completion prompt appears; the handler answers it with its first button.
            Assert.Equal({"処理が完了しました。" & vbLf & "出力フォルダを開きますか？"}, dialogs.Messages)
        End Using
        Assert.Equal({"a.jpg", "b.bmp.jpg", "b.gif.jpg"}, Directory.GetFiles(output).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Using image As New MagickImage(Path.Combine(output, "a.jpg"))
            Assert.Equal($"Jpeg 30x40 150", $"{image.Format} {image.Width}x{image.Height} {image.Density.X}")
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsTheRun()
        ' Thirty noisy 1000x1000 PNGs on one thread make the run long enough that the handler's
        ' cancel, at the first timer tick after F030 opens, lands well before the end; up to five
        ' finished files are tolerated.
        Dim input As String = MakeFolder("in")
        Using image As New MagickImage("xc:gray", 1000, 1000)
            image.AddNoise(NoiseType.Random)
            image.Write(Path.Combine(input, "p0.png"))
        End Using
        For i As Integer = 1 To 29
            File.Copy(Path.Combine(input, "p0.png"), Path.Combine(input, $"p{i}.png"))
        Next
        Dim output As String = Path.Combine(work, "out")
        Using main As New F010_Main, dialogs As New DialogHandler(Sub(f) CType(f, F030_Convert).btCancel.PerformClick())
            main.Show()
            main.cbInput.Text = input
            main.cbOutput.Text = output
            main.nudThreads.Value = 1
            main.btConvert.PerformClick()
            Assert.Equal({"キャンセルしました。"}, dialogs.Messages)
        End Using
        Assert.InRange(Directory.GetFiles(output).Length, 0, 5)
    End Sub

    <Fact>
    Public Sub AFailedFileEndsInTheErrorReport()
        ' A text file named as a JPEG fails to convert, and its ampersand tests HTML escaping; the
        ' good PNG still comes out as good.jpg under the default first format.
        Dim input As String = MakeFolder("in")
        MakeImage(input, "good.png", 8, 8)
        File.WriteAllText(Path.Combine(input, "a&b.jpg"), "not an image")
        Dim output As String = Path.Combine(work, "out")
        Dim rows As New List(Of String)
        Dim html As String = Nothing
        Using main As New F010_Main, dialogs As New DialogHandler(
            Sub(f)
                Dim report As F040_ErrorReport = CType(f, F040_ErrorReport)
                rows.AddRange(report.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
                html = report.ListViewToHtmlTable(report.ListView1, "エラーレポート")
                report.BtOk.PerformClick()
            End Sub)
            main.Show()
            main.cbInput.Text = input
            main.cbOutput.Text = output
            main.btConvert.PerformClick()
        End Using
        ' The failed file yields two numbered rows, an error row and a message row whose text is
        ' checked only by its start.
        Assert.Equal("0|a&b.jpg|Error|変換に失敗しました。", rows(0))
        Assert.StartsWith("1|a&b.jpg|Message|", rows(1))
        Assert.Equal(2, rows.Count)
        Assert.True(File.Exists(Path.Combine(output, "good.jpg")))
        ' Exactly two rows of four cells, with the ampersand escaped as &amp;.
        Assert.Equal(2, Regex.Matches(html, "<tr>\s*(<td>[^<]*</td>\s*){4}</tr>").Count)
        Assert.Contains("<td>a&amp;b.jpg</td>", html)
    End Sub

    <Fact>
    Public Sub FavoritesRemovedAndSavedReachTheMainWindow()
        ' The manager lists each group sorted, so /in/a comes first though the file holds it
        ' second; removing item 0 drops /in/a.
        WriteFavorites(1, "/in/b", "/in/a")
        WriteFavorites(2, "/out/c")
        Dim listed As String() = Nothing
        Using main As New F010_Main, dialogs As New DialogHandler(
            Sub(f)
                Dim manager As F050_FavoritesManager = CType(f, F050_FavoritesManager)
                listed = manager.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) $"{i.Group.Header} {i.Text} {i.SubItems(1).Text}").ToArray()
                manager.ListView1.Items(0).Selected = True
                manager.BtnRemove.PerformClick()
                manager.BtnSave.PerformClick()
            End Sub)
            main.Show()
            main.btFavorites.PerformClick()
            ' The main window reloads after the manager closes, and the saved lines keep each
            ' remaining favorite's original date.
            Assert.Equal({"/in/b"}, main.cbInput.Items.Cast(Of String))
            Assert.Equal({"/out/c"}, main.cbOutput.Items.Cast(Of String))
        End Using
        Assert.Equal({$"入力 /in/a {favoriteDate}", $"入力 /in/b {favoriteDate}", $"出力 /out/c {favoriteDate}"}, listed)
        Assert.Equal({"/in/b" & vbTab & favoriteDate}, File.ReadAllLines(FaboritesAccess.getFavoritesPath(1)))
        Assert.Equal({"/out/c" & vbTab & favoriteDate}, File.ReadAllLines(FaboritesAccess.getFavoritesPath(2)))
    End Sub

    <Fact>
    Public Sub AboutShowsVersionCopyrightAndTheMagickDlls()
        Dim shown As New List(Of String)
        Using main As New F010_Main, dialogs As New DialogHandler(
            Sub(f)
                Dim about As F990_About = CType(f, F990_About)
                shown.Add(about.Label2.Text)
                shown.Add(about.Label4.Text)
                shown.AddRange(about.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n, StringComparer.Ordinal))
                about.BtClose.PerformClick()
            End Sub)
            main.Show()
            main.btAbout.PerformClick()
        End Using
        Assert.Equal({"Ver 1.0.0.0", "© 2025 Norretra", "Magick.NET-Q8-AnyCPU.dll", "Magick.NET.Core.dll"}, shown)
    End Sub
End Class
