''' <summary>
''' A dialog placed beside its owner lets the user tick input, output or both and confirm with OK,
''' or cancel. Any two clicks on the check boxes within the system double-click interval press OK.
''' The three click handlers share one timestamp, so quick clicks on two different boxes also count.
''' The owner must be an F010_Main, or the cast in Load fails.
''' </summary>
Public Class F020_Selecter
    ''' <summary>
    ''' Starting at MinValue makes the first click's interval huge, so it can never count as a
    ''' double click.
    ''' </summary>
    Private lastClickTime As DateTime = DateTime.MinValue
    Private Sub F020_Selecter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ownerForm As Control = CType(Me.Owner, F010_Main)
        Dim scrH = Screen.GetWorkingArea(Me).Height
        Dim ownTop = ownerForm.Top
        Dim ownLeft = ownerForm.Left
        Dim ownH = ownerForm.Height
        Dim ownWidth = ownerForm.Width
        Dim thisH = Me.Height
        Dim thisWidth = Me.Width
        Dim space As Integer = 15 'フォーム間の空間
        ' Tests whether the dialog fits below the owner. For example, owner top 500 and height
        ' 300, dialog height 200, space 15 gives 1015; with a working-area height of 1000 it goes
        ' above at 500-200-11.25, rounded to 289.
        Dim chkH = ownTop + ownH + thisH + space
        If scrH < chkH Then
            Me.Top = ownTop - thisH - (space * 0.75)
        Else
            Me.Top = ownTop + ownH + (space * 0.75)
        End If
        ' Centres the dialog horizontally on the owner; the division yields a Double that is
        ' rounded when assigned.
        Me.Left = ownLeft + ((ownWidth - thisWidth) / 2)
        Me.Activate()
        ' This stays true only during setup; resetting it at the end raises the dialog without
        ' leaving it pinned on top.
        Me.TopMost = True
        Me.Text = "パスの設定先を選択"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Process.GetCurrentProcess().MainModule.FileName)
        Me.txPath1.ReadOnly = True
        Me.txPath1.TabStop = False
        Me.chInput.Select()
        Me.chInput.Checked = True
        Me.chOutput.Checked = False
        Me.TopMost = False
    End Sub

    Private Sub btAccept_Click(sender As Object, e As EventArgs) Handles btAccept.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        ' Every choice is left unchecked as well; only OK returns DialogResult.OK to the caller.
        Me.chInput.Checked = False
        Me.chOutput.Checked = False
        Me.chBoth.Checked = False
        Me.Close()
    End Sub

    Private Sub chInput_MouseClick(sender As Object, e As MouseEventArgs) Handles chInput.MouseClick
        Dim currentTime As DateTime = DateTime.Now
        Dim doubleClickTime As Double = SystemInformation.DoubleClickTime ' ミリ秒
        If (currentTime - lastClickTime).TotalMilliseconds <= doubleClickTime Then
            ' Closes the dialog with OK through the Accept handler.
            btAccept.PerformClick()
        End If
        lastClickTime = currentTime
    End Sub

    Private Sub chOutput_MouseClick(sender As Object, e As MouseEventArgs) Handles chOutput.MouseClick
        Dim currentTime As DateTime = DateTime.Now
        Dim doubleClickTime As Double = SystemInformation.DoubleClickTime ' ミリ秒
        If (currentTime - lastClickTime).TotalMilliseconds <= doubleClickTime Then
            btAccept.PerformClick()
        End If
        lastClickTime = currentTime
    End Sub

    Private Sub chBoth_MouseClick(sender As Object, e As MouseEventArgs) Handles chBoth.MouseClick
        Dim currentTime As DateTime = DateTime.Now
        Dim doubleClickTime As Double = SystemInformation.DoubleClickTime ' ミリ秒
        If (currentTime - lastClickTime).TotalMilliseconds <= doubleClickTime Then
            btAccept.PerformClick()
        End If
        lastClickTime = currentTime
    End Sub
End Class
