' Converts a batch of image files into one target format with Magick.NET, running the files in
' parallel while a dashed line animates in a picture box. Load places this window above or below
' the owning main form and starts imageConvert. imageConvert creates and locks the output folder,
' then converts each file on a worker pool. Each worker reports back to the UI thread to step the
' progress bar. Cancel signals a shared token; when the pool stops, the UI thread releases the
' folder lock, reports cancellation, errors or success, and closes the form. The public fields
' must be filled before the form is shown.
Imports System.Threading
Imports ImageMagick

Public Class F030_Convert
    Inherits Form

    ''' <summary>
    ''' Locks the output folder for a run: directoryLock(outDir, True) before converting, False in
    ''' the completion step or the outer catch.
    ''' </summary>
    Private ec1 As New ExclusiveControl
    ''' <summary>
    ''' Must hold at least one path, because Load and the error report read files(0); workers also
    ''' scan the whole array to find shared base names.
    ''' </summary>
    Public files As String()
    Public outDir As String
    Public quality As Integer
    Public imageFormat As MagickFormat
    ''' <summary>
    ''' Degrees to rotate each image; 0 or less means the image is oriented by its own metadata
    ''' instead.
    ''' </summary>
    Public rotate As Long
    ''' <summary>
    ''' A numeric value is converted with CInt, so "300.5" becomes 300 by banker's rounding; any
    ''' non-numeric value keeps each source's own density.
    ''' </summary>
    Public dpi As String
    ''' <summary>
    ''' Used as MaxDegreeOfParallelism: -1 lifts the limit, and 0 makes the setter throw, which ends
    ''' the run through the outer catch in imageConvert.
    ''' </summary>
    Public threadCount As Integer
    ''' <summary>
    ''' Gets two tab-separated lines per failed file; workers add to it under SyncLock, and the
    ''' report dialog receives this same list.
    ''' </summary>
    Public errorList As New List(Of String)
    Private cts As CancellationTokenSource
    ''' <summary>
    ''' Length of the dashed line in pixels; it grows by 2 every 25 ms tick, which is 80 px per
    ''' second.
    ''' </summary>
    Private currentLength As Integer = 0
    Private WithEvents timer1 As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Holds cts.Token for the workers and for convert.
    ''' </summary>
    Private token As Object

    ''' <summary>
    ''' Draws a 10 px dashed blue line at mid-height, starting 10 px from the left edge.
    ''' </summary>
    Private Sub PicArrow_Paint(sender As Object, e As PaintEventArgs) Handles PicArrow.Paint
        Dim g As Graphics = e.Graphics
        Using pen As New Pen(Color.Blue, 10)
            pen.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(pen, 10, PicArrow.Height \ 2, 10 + currentLength, PicArrow.Height \ 2)
        End Using
    End Sub

    ''' <summary>
    ''' With a 300 px wide box, the length wraps to 0 once it passes 280, so the line never reaches
    ''' beyond x = 290 and leaves 10 px free on each side.
    ''' </summary>
    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        currentLength += 2
        If currentLength > PicArrow.Width - 20 Then
            currentLength = 0
        End If
        PicArrow.Invalidate()
    End Sub

    ''' <summary>
    ''' The timer starts here, so the animation runs before Load and keeps going until the
    ''' completion step disables it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.DoubleBuffered = True
        timer1.Interval = 25
        timer1.Start()
    End Sub

    Private Sub F030_Convert_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The source icon comes from the first file's extension without its dot (".png" gives
        ' "png"), so every file is shown under that one icon.
        showImageIcon(PicFromIcon, IO.Path.GetExtension(files(0)).TrimStart("."))
        showImageIcon(PicToIcon, getImageExtension(imageFormat))
        ' CType throws if Owner is not an F010_Main, so the form must be shown with that owner.
        Dim fm1 As Control = CType(Me.Owner, F010_Main)
        Dim ch As Integer = Screen.GetWorkingArea(Me).Height
        Dim t As Integer = fm1.Top
        Dim l As Integer = fm1.Left
        Dim h As Integer = fm1.Height
        Dim w As Integer = fm1.Width
        Dim h1 As Integer = Me.Height
        Dim w1 As Integer = Me.Width
        Dim m As Integer = 15
        ' Example: working area 1040 tall, main form at top 600 and 300 tall, this form 150 tall:
        ' 600+300+150+15 = 1065 exceeds 1040, so Top = 600-150-11.25 = 438.75, stored as 439.
        If ch < t + h + h1 + m Then
            Me.Top = t - h1 - m * 0.75
        Else
            Me.Top = t + h + m * 0.75
        End If
        ' Centers this form horizontally over the main form; the Double result is rounded when
        ' assigned.
        Me.Left = l + (w - w1) / 2
        Me.Activate()
        Me.Text = "画像変換進捗"
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Icon = Icon.ExtractAssociatedIcon(Process.GetCurrentProcess.MainModule.FileName)
        Me.CancelButton = btCancel
        ' Setting CancelButton gives the button DialogResult.Cancel, which would end ShowDialog at
        ' once; the run hides and closes this form itself when it stops.
        btCancel.DialogResult = DialogResult.None
        ' These values only hold until imageConvert resets Maximum to the file count.
        With ProgressBar1
            .Maximum = 100
            .Minimum = 0
            .Value = 0
            .Visible = True
        End With
        PicFromIcon.Focus()
        ' imageConvert is an Async Sub, so it runs synchronously up to its Await; the folder is
        ' created and locked before Load returns.
        imageConvert()
    End Sub

    ''' <summary>
    ''' Disabling the button keeps the click single; workers see the signal through token, and the
    ''' completion step later closes the form.
    ''' </summary>
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        btCancel.Enabled = False
        cts.Cancel()
    End Sub

    ''' <summary>
    ''' Converts one file the same way as the parallel body in imageConvert: the cancellation check
    ''' sits outside the Try, the density is chosen before rotation, and a failure is logged while
    ''' the bar still steps.
    ''' </summary>
    Private Sub convert(filePath As String)
        token.ThrowIfCancellationRequested()
        Try
            Using image1 As New MagickImage(filePath)
                Dim density As Density
                If IsNumeric(dpi) Then
                    density = New Density(CInt(dpi))
                Else
                    density = image1.Density
                End If
                If rotate > 0 Then
                    image1.Rotate(rotate)
                Else
                    image1.AutoOrient()
                End If
                image1.Format = imageFormat
                image1.Quality = quality
                image1.Density = density
                Dim name As String = IO.Path.GetFileNameWithoutExtension(filePath)
                If files.Count(Function(f) String.Equals(IO.Path.GetFileNameWithoutExtension(f), name, StringComparison.OrdinalIgnoreCase)) > 1 Then name = IO.Path.GetFileName(filePath)
                Dim x As String = IO.Path.Combine(outDir, $"{name}.{getImageExtension(imageFormat)}")
                image1.Write(x)
            End Using
            ' Invoke marshals the bar update to the UI thread and blocks the worker until it has
            ' run.
            Me.Invoke(Sub()
                          ProgressBar1.Value += 1
                      End Sub)
        Catch ex As Exception
            errorList.Add($"{Now.ToString("yyyy/MM/dd HH:mm:ss")}{vbTab}Error{vbTab}変換に失敗しました。{vbTab}{IO.Path.GetFileName(filePath)}")
            errorList.Add($"{Now.ToString("yyyy/MM/dd HH:mm:ss")}{vbTab}Message{vbTab}{ex.Message}{vbTab}{IO.Path.GetFileName(filePath)}")
            Try
                Me.Invoke(Sub()
                              ProgressBar1.Value += 1
                          End Sub)
            Catch ex1 As Exception
            End Try
        End Try
    End Sub

    Private Async Sub imageConvert()
        Dim canceled As Boolean = False
        IO.Directory.CreateDirectory(outDir)
        ' Every file, converted or failed, adds exactly one to the bar, so it fills when all files
        ' have been tried.
        ProgressBar1.Maximum = files.Length
        ProgressBar1.Value = 0
        cts = New CancellationTokenSource()
        token = cts.Token
        ec1.directoryLock(outDir, True)
        Try
            ' Task.Run keeps ForEach's blocking wait off the UI thread; blocking there would
            ' deadlock against the workers' Invoke calls.
            Await Task.Run(Sub()
                               Dim popt As New ParallelOptions()
                               popt.CancellationToken = token
                               popt.MaxDegreeOfParallelism = threadCount
                               Try
                                   Parallel.ForEach(files, popt, Sub(filePath)
                                                                     ' Kept outside the Try so cancellation reaches
                                                                     ' ForEach instead of being logged as a failed file.
                                                                     token.ThrowIfCancellationRequested()
                                                                     Try
                                                                         Using image1 As New MagickImage(filePath)
                                                                             Dim density As Density
                                                                             ' Density is read from the source before rotation
                                                                             ' and orientation, then set back after the format
                                                                             ' change.
                                                                             If IsNumeric(dpi) Then
                                                                                 density = New Density(CInt(dpi))
                                                                             Else
                                                                                 density = image1.Density
                                                                             End If
                                                                             If rotate > 0 Then
                                                                                 image1.Rotate(rotate)
                                                                             Else
                                                                                 image1.AutoOrient()
                                                                             End If
                                                                             image1.Format = imageFormat
                                                                             image1.Quality = quality
                                                                             image1.Density = density
                                                                             ' Sources sharing a base name, e.g. a.png and a.bmp,
                                                                             ' keep their extension (a.png.jpg, a.bmp.jpg), so
                                                                             ' neither overwrites the other.
                                                                             Dim name As String = IO.Path.GetFileNameWithoutExtension(filePath)
                                                                             If files.Count(Function(f) String.Equals(IO.Path.GetFileNameWithoutExtension(f), name, StringComparison.OrdinalIgnoreCase)) > 1 Then name = IO.Path.GetFileName(filePath)
                                                                             Dim x As String = IO.Path.Combine(outDir, $"{name}.{getImageExtension(imageFormat)}")
                                                                             image1.Write(x)
                                                                         End Using
                                                                         Me.Invoke(Sub()
                                                                                       ProgressBar1.Value += 1
                                                                                   End Sub)
                                                                     Catch ex As Exception
                                                                         ' List(Of T) is not thread-safe, and several workers
                                                                         ' can fail at the same moment.
                                                                         SyncLock errorList
                                                                             errorList.Add($"{Now.ToString("yyyy/MM/dd HH:mm:ss")}{vbTab}Error{vbTab}変換に失敗しました。{vbTab}{IO.Path.GetFileName(filePath)}")
                                                                             errorList.Add($"{Now.ToString("yyyy/MM/dd HH:mm:ss")}{vbTab}Message{vbTab}{ex.Message}{vbTab}{IO.Path.GetFileName(filePath)}")
                                                                         End SyncLock
                                                                         ' A failed progress update is swallowed so that it
                                                                         ' cannot stop the whole ForEach.
                                                                         Try
                                                                             Me.Invoke(Sub()
                                                                                           ProgressBar1.Value += 1
                                                                                       End Sub)
                                                                         Catch ex1 As Exception
                                                                         End Try
                                                                     End Try
                                                                 End Sub)
                               Catch ex As OperationCanceledException
                                   ' canceled is written on a worker thread and read only after
                                   ' the Await has completed.
                                   canceled = True
                               Catch ex As Exception
                                   ' Any other exception escaping ForEach is shown with the bar's
                                   ' current value appended, and the run then goes on to the
                                   ' normal completion step.
                                   Me.Invoke(Sub()
                                                 MsgBox(ex.Message & ProgressBar1.Value, MsgBoxStyle.ApplicationModal)
                                             End Sub)
                               End Try
                           End Sub)
            ' Runs on the UI thread: the animation stops, the full bar stays on screen for one
            ' second, the form hides and the folder is released before any message or dialog
            ' appears.
            Me.Invoke(Sub()
                          timer1.Enabled = False
                          Threading.Thread.Sleep(1000)
                          Me.Visible = False
                          ec1.directoryLock(outDir, False)
                          If canceled Then
                              MsgBox("キャンセルしました。", MsgBoxStyle.Information)
                          ElseIf errorList.Count > 0 Then
                              Using dialog1 As New F040_ErrorReport
                                  dialog1.ShowInTaskbar = False
                                  dialog1.StartPosition = FormStartPosition.CenterScreen
                                  ' The report gets only the folder of the first file as its
                                  ' source path.
                                  dialog1.path1 = IO.Path.GetDirectoryName(files(0))
                                  dialog1.path2 = outDir
                                  dialog1.errorList = errorList
                                  ' Drops are refused while the report dialog is open and allowed
                                  ' again after it closes.
                                  Me.AllowDrop = False
                                  dialog1.ShowDialog(Me)
                                  Me.AllowDrop = True
                              End Using
                          Else
                              If MsgBox("処理が完了しました。" & vbLf & "出力フォルダを開きますか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Name) = MsgBoxResult.Yes Then
                                  ' The folder is checked again because it could have been removed
                                  ' while the completion message was showing.
                                  If IO.Directory.Exists(outDir) Then
                                      Process.Start("EXPLORER.EXE", outDir)
                                  Else
                                      MsgBox("フォルダがありません。", MsgBoxStyle.Exclamation, Me.Name)
                                  End If
                              End If
                          End If
                          Me.Close()
                      End Sub)
        Catch ex As Exception
            ' Reached when Task.Run or the completion Invoke throws, e.g. threadCount 0; it
            ' releases the lock, shows the message and closes, and any failure in doing so is
            ' ignored.
            Try
                ec1.directoryLock(outDir, False)
                Me.Invoke(Sub()
                              MsgBox(ex.Message, MsgBoxStyle.ApplicationModal)
                              Me.Close()
                          End Sub)
            Catch ex1 As Exception
            End Try
        End Try
        ' Closes the form on every path that reaches here, whether the run finished normally or
        ' through the catch.
        Me.Close()
    End Sub

End Class
