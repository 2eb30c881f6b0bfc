' Shows a list of tab-separated error entries alongside two folder paths. The user can open either
' folder in Explorer or save the list as an HTML report. The caller fills path1, path2 and
' errorList before the form is shown, because Load copies them into the controls only once. Load
' then builds the columns and fills the list view. The export works from the ListView rows, not
' from errorList, so the report matches what is shown on screen.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text

Public Class F040_ErrorReport

    '入力パスまたは出力パス
    Public path1 As String
    ''' <summary>
    ''' Read only in Load, so a change made after the form has loaded does not update the text
    ''' boxes.
    ''' </summary>
    Public path2 As String

    'エラー内容リスト
    Public errorList As List(Of String) = New List(Of String)

    'フォームロード時
    Private Sub F040_ErrorReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "エラーレポート"
        Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        ' Uses the icon associated with the running executable, so the window matches the
        ' application.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Process.GetCurrentProcess().MainModule.FileName)
        Me.Activate()

        'パス表示テキストを読み取り専用にする
        TxPath1.ReadOnly = True
        TxPath2.ReadOnly = True

        'テキストにパスを設定する
        TxPath1.Text = path1
        TxPath2.Text = path2

        'リストビュー全体を選択状態でハイライトする
        ListView1.FullRowSelect = True

        'リストビューの初期化
        InitializeListView()

        'エラーリストの内容をリストビューに表示
        AddErrorData()
    End Sub

    '閉じるボタン押下
    Private Sub BtOk_Click(sender As Object, e As EventArgs) Handles BtOk.Click
        Me.Close()
    End Sub

    'リストビューの初期化
    Private Sub InitializeListView()
        ' 基本ビューを設定
        ListView1.View = View.Details

        ' カラムの追加
        ListView1.Columns.Add("SEQ", 100, HorizontalAlignment.Right)  'カラム名、幅を指定
        ' Sub-items are added in this column order from tab fields 3, 1 and 2, so reordering these
        ' columns also means changing AddErrorData.
        ListView1.Columns.Add("ファイル名", 100, HorizontalAlignment.Left)  'カラム名、幅を指定
        ListView1.Columns.Add("区分", 200, HorizontalAlignment.Left)  'カラム名、幅を指定
        ListView1.Columns.Add("メッセージ", 100, HorizontalAlignment.Left)  'カラム名、幅を指定
    End Sub

    'エラー内容リストの内容をリストビューに追加する
    Private Sub AddErrorData()
        Dim data() As String

        'SEQ
        Dim seq As Long = 0

        'リストに順に表示する
        For Each row As String In errorList
            '項目を移し替える
            data = row.Split(vbTab)
            ' Each row needs at least four tab-separated fields, or data(3) throws. Field 0 is
            ' never shown. For example, "w<TAB>x<TAB>y<TAB>z" with seq 0 becomes the row 0, z, x,
            ' y.
            Dim item As New ListViewItem()
            ' Numbering starts at 0 and rises by one per row, in errorList order.
            item.Text = seq.ToString
            item.SubItems.Add(data(3))
            item.SubItems.Add(data(1))
            item.SubItems.Add(data(2))
            ListView1.Items.Add(item)

            seq += 1
        Next

        ' カラムの幅を内容に合わせて調整
        ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

    '入力フォルダを開く
    Private Sub BtOpenDirectory1_Click(sender As Object, e As EventArgs) Handles BtOpenDirectory1.Click
        ' The box is read-only and holds path1, so this checks the path the caller supplied, which
        ' may be empty.
        If Directory.Exists(TxPath1.Text) Then
            'フォルダを開く
            Process.Start("EXPLORER.EXE", TxPath1.Text)
        Else
            'なければエラーメッセージを表示
            MsgBox("フォルダがありません。", vbExclamation + vbOKOnly, Me.Name)
        End If
    End Sub

    '出力フォルダを開く
    Private Sub BtOpenDirectory2_Click(sender As Object, e As EventArgs) Handles BtOpenDirectory2.Click
        '出力フォルダを開く
        If Directory.Exists(TxPath2.Text) Then
            Process.Start("EXPLORER.EXE", TxPath2.Text)
        Else
            'なければエラーメッセージを表示
            MsgBox("フォルダがありません。", vbExclamation + vbOKOnly, Me.Name)
        End If
    End Sub

    'エラー内容をhtmlファイルに出力する
    Private Sub BtOutput_Click(sender As Object, e As EventArgs) Handles BtOutput.Click
        ' The table is built from the list view as displayed, including the SEQ column.
        Dim htmlString As String = ListViewToHtmlTable(ListView1, "エラーレポート")

        'デフォルトのファイル保存先は、デスクトップにする
        Dim defaultPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        'デフォルトのファイル名は、アセンブリ名 + エラーレポート_ + 日時とする
        defaultPath = Path.Combine(defaultPath, Path.GetFileNameWithoutExtension(Assembly.GetEntryAssembly().Location))
        ' Appends the timestamp as yyyyMMdd_HHmmss, so reports saved in different seconds get
        ' different default names.
        defaultPath &= "_ErrorReport" & Now.ToString("yyyyMMdd_HHmmss") & ".htm"


        Using dialog As New SaveFileDialog()
            'ファイル名の設定
            dialog.FileName = Path.GetFileName(defaultPath)

            '初期表示するフォルダの設定（オプション）
            dialog.InitialDirectory = Path.GetDirectoryName(defaultPath)

            'ファイルの種類をHTMLに制限する
            dialog.Filter = "HTMLファイル(*.html;*.htm)|*.html;*.htm"
            dialog.FilterIndex = 1

            'ダイアログを表示する
            If dialog.ShowDialog() = DialogResult.OK Then
                '保存先のパスが返ってくる
                defaultPath = dialog.FileName
            Else
                ' On cancel, nothing is written and the button stays enabled.
                Exit Sub
            End If
        End Using

        'ボタンの連続押下を防止する
        BtOutput.Enabled = False

        'ファイルの出力
        Try
            ' This StreamWriter constructor replaces any existing file at the chosen path and
            ' writes UTF-8.
            Using outputFile As StreamWriter = New StreamWriter(defaultPath)
                outputFile.Write(htmlString)
            End Using
        Catch ex As Exception
            '書き込めなければ、メッセージを表示して終わる
            MsgBox(ex.Message, vbExclamation + vbOKOnly, Me.Name)
            ' The Finally block still runs before leaving, so the button is re-enabled after a
            ' failed write.
            Exit Sub
        Finally
            BtOutput.Enabled = True
        End Try

        MsgBox("エラーレポートの出力が完了しました。" & vbLf & defaultPath, vbInformation + vbOKOnly, Me.Name)

        ' Opens the file through the shell, so it uses the default program for .htm. Any failure
        ' here is ignored.
        If File.Exists(defaultPath) Then
            Try
                Dim psi As New ProcessStartInfo(defaultPath) With {
                    .UseShellExecute = True
                }
                Process.Start(psi)
            Catch ex As Exception
                '出力したファイルが開けなくても、問題ないので、何もしない
            End Try
        End If
    End Sub

    'リストビューの内容をHTMLテーブル文字列に変換する
    Function ListViewToHtmlTable(listView As ListView, title As String) As String
        ' The title is placed into the h1 as given, while the head title stays fixed. Header and
        ' cell texts are HTML-encoded.
        Dim sb As New StringBuilder()

        sb.AppendLine("<html>")
        sb.AppendLine("<head>")
        sb.AppendLine("<style>")
        sb.AppendLine("table {border-collapse: collapse; width: 100%;}")
        sb.AppendLine("th, td {border: 1px solid black; padding: 8px; text-align: left;}")
        sb.AppendLine("th {background-color: #f2f2f2;}")
        sb.AppendLine("</style>")
        sb.AppendLine("<title>エラーレポート</title>")
        sb.AppendLine("</head>")
        sb.AppendLine("<body>")
        sb.AppendLine("<h1>" & title & "</h1>")

        ' テーブル開始
        sb.AppendLine("<table>")

        ' 列ヘッダーの追加
        sb.AppendLine("<tr>")
        For Each column As ColumnHeader In listView.Columns
            sb.AppendLine($"<th>{WebUtility.HtmlEncode(column.Text)}</th>")
        Next
        sb.AppendLine("</tr>")

        ' データ行の追加
        For Each item As ListViewItem In listView.Items
            sb.AppendLine("<tr>")
            ' SubItems includes the item's own text (SEQ) as its first entry, so each row has one
            ' cell per column.
            For Each subItem As ListViewItem.ListViewSubItem In item.SubItems
                sb.AppendLine($"<td>{WebUtility.HtmlEncode(subItem.Text)}</td>")
            Next
            sb.AppendLine("</tr>")
        Next

        ' テーブル終了
        sb.AppendLine("</table>")

        sb.AppendLine("</body>")
        sb.AppendLine("</html>")

        Return sb.ToString()
    End Function

End Class
