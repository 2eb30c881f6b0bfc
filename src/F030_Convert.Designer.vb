<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F030_Convert
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Panel1 = New Panel()
        PicArrow = New PictureBox()
        PicToIcon = New PictureBox()
        PicFromIcon = New PictureBox()
        ProgressBar1 = New PercentProgressBar()
        btCancel = New Button()
        Panel1.SuspendLayout()
        CType(PicArrow, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicToIcon, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicFromIcon, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(PicArrow)
        Panel1.Controls.Add(PicToIcon)
        Panel1.Controls.Add(PicFromIcon)
        Panel1.Controls.Add(ProgressBar1)
        Panel1.Controls.Add(btCancel)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(0, 0)
        Panel1.Margin = New Padding(3, 2, 3, 2)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(596, 186)
        Panel1.TabIndex = 0
        ' 
        ' PicArrow
        ' 
        PicArrow.Location = New Point(141, 102)
        PicArrow.Name = "PicArrow"
        PicArrow.Size = New Size(215, 33)
        PicArrow.TabIndex = 1
        PicArrow.TabStop = False
        ' 
        ' PicToIcon
        ' 
        PicToIcon.Location = New Point(365, 81)
        PicToIcon.Name = "PicToIcon"
        PicToIcon.Size = New Size(75, 75)
        PicToIcon.TabIndex = 3
        PicToIcon.TabStop = False
        ' 
        ' PicFromIcon
        ' 
        PicFromIcon.Location = New Point(53, 81)
        PicFromIcon.Name = "PicFromIcon"
        PicFromIcon.Size = New Size(75, 75)
        PicFromIcon.TabIndex = 2
        PicFromIcon.TabStop = False
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ProgressBar1.Location = New Point(12, 23)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(454, 34)
        ProgressBar1.TabIndex = 1
        ' 
        ' btCancel
        ' 
        btCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btCancel.Location = New Point(472, 23)
        btCancel.Name = "btCancel"
        btCancel.Size = New Size(112, 34)
        btCancel.TabIndex = 0
        btCancel.Text = "キャンセル"
        btCancel.UseVisualStyleBackColor = True
        ' 
        ' F030_Convert
        ' 
        AutoScaleDimensions = New SizeF(9F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(596, 186)
        Controls.Add(Panel1)
        Font = New Font("BIZ UDゴシック", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Margin = New Padding(3, 2, 3, 2)
        Name = "F030_Convert"
        Text = "F030_Convert"
        Panel1.ResumeLayout(False)
        CType(PicArrow, ComponentModel.ISupportInitialize).EndInit()
        CType(PicToIcon, ComponentModel.ISupportInitialize).EndInit()
        CType(PicFromIcon, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents ProgressBar1 As PercentProgressBar
    Friend WithEvents btCancel As Button
    Friend WithEvents PicToIcon As PictureBox
    Friend WithEvents PicFromIcon As PictureBox
    Friend WithEvents PicArrow As PictureBox
End Class
