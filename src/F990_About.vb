''' <summary>
''' Shows an About dialog beside its owning main form, with build details and a list of the matching
''' DLLs found next to the executable. The constructor creates two balloon tooltips that show the
''' link targets. The Load handler then positions the form, fills the labels and calls
''' InitializeListView. Each link click opens its target through the shell, and each MouseLeave
''' handler hides the matching tooltip.
''' </summary>
Public Class F990_About
	Private Const myUrl0 As String = "http://www.apache.org/licenses/LICENSE-2.0"
	Private Const myUrl1 As String = "https://downloads.example/soft/converter.html"

	Private toolTip1 As ToolTip
	Private toolTip2 As ToolTip

	Public Sub New()

		' この呼び出しはデザイナーで必要です。
		InitializeComponent()

		' InitializeComponent() 呼び出しの後で初期化を追加します。

		InitializeToolTip()
	End Sub

	Private Sub F990_About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Diagnostics.Process.GetCurrentProcess.MainModule.FileName)

		Me.Text = "About"
		Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.MinimizeBox = False

		Me.BackColor = ColorTranslator.FromHtml("#CDEDEF") ' 薄い空色

		' The form must be shown with an F010_Main as its Owner: any other owner fails the cast,
		' and with no owner the reads of ctrl0 below throw.
		Dim ctrl0 As Control = DirectCast(Me.Owner, F010_Main)

		Dim desktopHeight As Integer = Screen.GetWorkingArea(Me).Height

		Dim y As Integer = ctrl0.Top
		Dim x As Integer = ctrl0.Left
		Dim h As Integer = ctrl0.Height
		Dim w As Integer = ctrl0.Width

		Dim h2 As Integer = Me.Height
		Dim w2 As Integer = Me.Width

		Dim marginTB As Integer = 15

		' The dialog goes below the owner unless its bottom would pass the working-area height; in
		' that case it goes above. Example: owner top 500, owner height 400 and dialog height 300
		' give 1215. On a working area 1080 high, Top is CInt(500-300-11.25) = 189; otherwise it
		' is CInt(911.25) = 911.
		Dim downsideY As Integer = y + h + h2 + marginTB

		If desktopHeight < downsideY Then
			' 下にはみ出す場合
			Me.Top = CInt(y - h2 - marginTB * 0.75)
		Else
			Me.Top = CInt(y + h + marginTB * 0.75)
		End If

		' Centres the dialog horizontally on the owner: x 200, owner width 800 and dialog width
		' 400 give Left 400.
		Me.Left = CInt(x + (w - w2) / 2)

		' The pointer size shows whether the process runs as 32-bit or 64-bit.
		If IntPtr.Size = 4 Then
			Label3.Text = "(32bit)"
		ElseIf IntPtr.Size = 8 Then
			Label3.Text = "(64bit)"
		Else
			Label3.Text = ""
		End If

		Label2.Text = "Ver " &
					   My.Application.Info.Version.Major & "." &
					   My.Application.Info.Version.Minor & "." &
					   My.Application.Info.Version.Build & "." &
					   My.Application.Info.Version.Revision

		Label4.Text = My.Application.Info.Copyright

		With Label5
			.Text = "このソフトウェアは、"
		End With

		With LinkLabel1
			.Text = "Apache 2.0ライセンス"
		End With

		With Label6
			.Text = "で配布されている製作物が含まれています。"
		End With

		' Label5, LinkLabel1 and Label6 read as one sentence. They share Label5's row, and each
		' one starts where the previous one's current width ends.
		LinkLabel1.Top = Label5.Top
		Label6.Top = Label5.Top

		LinkLabel1.Left = Label5.Left + Label5.Width
		Label6.Left = LinkLabel1.Left + LinkLabel1.Width

		With PictureBox1
			.SizeMode = PictureBoxSizeMode.Zoom
			Dim ic As New System.Drawing.ImageConverter()
			.Image = DirectCast(ic.ConvertFrom(My.Resources.Image1), Drawing.Image)

			Me.LinkLabel2.Text = "吉田式画像変換器"
		End With

		InitializeListView()

	End Sub

	Private Sub InitializeListView()
		ListView1.FullRowSelect = True '行を選択
		ListView1.GridLines = True '罫線
		' Ascending sorting orders the rows by the first column, the file name, as they are added.
		ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending 'ソートする
		ListView1.View = View.Details

		ListView1.Columns.Add("ファイル名", 100, HorizontalAlignment.Left)
		ListView1.Columns.Add("Ver", 100, HorizontalAlignment.Left)
		ListView1.Columns.Add("説明", 100, HorizontalAlignment.Left)
		ListView1.Columns.Add("著作権", 100, HorizontalAlignment.Left)

		Dim av As New List(Of String)

		' Searches the executable's folder. If nothing matches, the list stays empty.
		av.AddRange(IO.Directory.EnumerateFiles(My.Application.Info.DirectoryPath, "Magick.NET*.dll", IO.SearchOption.TopDirectoryOnly))
		av.Sort()

		For Each file As String In av
			Dim info As Diagnostics.FileVersionInfo = Diagnostics.FileVersionInfo.GetVersionInfo(file)

			ListView1.Items.Add(New ListViewItem(New String() {
												System.IO.Path.GetFileName(file),
												info.FileVersion,
												info.FileDescription,
												info.LegalCopyright}))
		Next

		' 列幅を自動調整
		ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

	End Sub

	Private Sub BtToClipboard_Click(sender As Object, e As EventArgs) Handles BtToClipboard.Click
		Clipboard.SetText("contact@mail.example")
	End Sub
	Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
		' リンクがクリックされたことにする
		LinkLabel1.LinkVisited = True

		'WebページをOSで開く
		' .NET 8 defaults UseShellExecute to False, and a URL cannot start without the shell.
		Dim psi As New ProcessStartInfo(myUrl0) With {.UseShellExecute = True}
		System.Diagnostics.Process.Start(psi)
	End Sub

	Private Sub BtClose_Click(sender As Object, e As EventArgs) Handles BtClose.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Both tooltips get the same settings: balloon style, shown even when the form is inactive,
	''' appearing after 500 ms and closing after 5 s.
	''' </summary>
	Private Sub InitializeToolTip()
		toolTip1 = New ToolTip()
		toolTip2 = New ToolTip()

		With toolTip1
			.UseFading = True
			.UseAnimation = True
			.IsBalloon = True
			.ShowAlways = True
			.AutoPopDelay = 5000
			.InitialDelay = 500
			.ReshowDelay = 500
		End With

		toolTip1.SetToolTip(LinkLabel2, myUrl1)

		With toolTip2
			.UseFading = True
			.UseAnimation = True
			.IsBalloon = True
			.ShowAlways = True
			.AutoPopDelay = 5000
			.InitialDelay = 500
			.ReshowDelay = 500
		End With

		toolTip2.SetToolTip(LinkLabel1, myUrl0)

	End Sub

	''' <summary>
	''' Hides the balloon as soon as the pointer leaves, instead of waiting for AutoPopDelay.
	''' </summary>
	Private Sub LinkLabel2_MouseLeave(sender As Object, e As EventArgs) Handles LinkLabel2.MouseLeave
		toolTip1.Hide(LinkLabel2)
	End Sub

	Private Sub LinkLabel1_MouseLeave(sender As Object, e As EventArgs) Handles LinkLabel1.MouseLeave
		toolTip2.Hide(LinkLabel1)
	End Sub

	Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
		'WebページをOSで開く
		Dim psi As ProcessStartInfo
		' Unlike LinkLabel1's handler, this one marks the link visited only after Process.Start
		' returns, so an exception from the start leaves it unvisited.
		psi = New ProcessStartInfo With {
		 .FileName = myUrl1,
		 .UseShellExecute = True
		}
		System.Diagnostics.Process.Start(psi)
		' リンクがクリックされたことにする
		LinkLabel2.LinkVisited = True
	End Sub

End Class
