<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F020_Selecter
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txPath1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chBoth = New System.Windows.Forms.RadioButton()
        Me.chOutput = New System.Windows.Forms.RadioButton()
        Me.chInput = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btAccept = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("BIZ UDゴシック", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label1.Location = New System.Drawing.Point(33, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "パス"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("BIZ UDゴシック", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label2.Location = New System.Drawing.Point(33, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "パスの設定対象"
        '
        'txPath1
        '
        Me.txPath1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txPath1.Location = New System.Drawing.Point(58, 65)
        Me.txPath1.Name = "txPath1"
        Me.txPath1.Size = New System.Drawing.Size(618, 25)
        Me.txPath1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txPath1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(714, 322)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chBoth)
        Me.GroupBox1.Controls.Add(Me.chOutput)
        Me.GroupBox1.Controls.Add(Me.chInput)
        Me.GroupBox1.Location = New System.Drawing.Point(58, 137)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(618, 151)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'chBoth
        '
        Me.chBoth.AutoSize = True
        Me.chBoth.Location = New System.Drawing.Point(26, 107)
        Me.chBoth.Name = "chBoth"
        Me.chBoth.Size = New System.Drawing.Size(159, 22)
        Me.chBoth.TabIndex = 4
        Me.chBoth.TabStop = True
        Me.chBoth.Text = "入出力（両方）"
        Me.chBoth.UseVisualStyleBackColor = True
        '
        'chOutput
        '
        Me.chOutput.AutoSize = True
        Me.chOutput.Location = New System.Drawing.Point(26, 70)
        Me.chOutput.Name = "chOutput"
        Me.chOutput.Size = New System.Drawing.Size(69, 22)
        Me.chOutput.TabIndex = 1
        Me.chOutput.TabStop = True
        Me.chOutput.Text = "出力"
        Me.chOutput.UseVisualStyleBackColor = True
        '
        'chInput
        '
        Me.chInput.AutoSize = True
        Me.chInput.Location = New System.Drawing.Point(26, 33)
        Me.chInput.Name = "chInput"
        Me.chInput.Size = New System.Drawing.Size(69, 22)
        Me.chInput.TabIndex = 0
        Me.chInput.TabStop = True
        Me.chInput.Text = "入力"
        Me.chInput.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btCancel)
        Me.Panel2.Controls.Add(Me.btAccept)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 322)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(714, 59)
        Me.Panel2.TabIndex = 3
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancel.Location = New System.Drawing.Point(577, 13)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(112, 34)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btAccept
        '
        Me.btAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAccept.Location = New System.Drawing.Point(459, 13)
        Me.btAccept.Name = "btAccept"
        Me.btAccept.Size = New System.Drawing.Size(112, 34)
        Me.btAccept.TabIndex = 0
        Me.btAccept.Text = "OK"
        Me.btAccept.UseVisualStyleBackColor = True
        '
        'F020_Selecter
        '
        Me.AcceptButton = Me.btAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btCancel
        Me.ClientSize = New System.Drawing.Size(714, 381)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("BIZ UDゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "F020_Selecter"
        Me.Text = "F020_Selecter"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txPath1 As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chOutput As RadioButton
    Friend WithEvents chInput As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btCancel As Button
    Friend WithEvents btAccept As Button
    Friend WithEvents chBoth As RadioButton
End Class
