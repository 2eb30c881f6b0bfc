<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F040_ErrorReport
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        BtOpenDirectory2 = New Button()
        BtOpenDirectory1 = New Button()
        TxPath2 = New TextBox()
        TxPath1 = New TextBox()
        Label2 = New Label()
        Label1 = New Label()
        Panel2 = New Panel()
        ListView1 = New ListView()
        Panel3 = New Panel()
        BtOutput = New Button()
        BtOk = New Button()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        Panel3.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(BtOpenDirectory2)
        Panel1.Controls.Add(BtOpenDirectory1)
        Panel1.Controls.Add(TxPath2)
        Panel1.Controls.Add(TxPath1)
        Panel1.Controls.Add(Label2)
        Panel1.Controls.Add(Label1)
        Panel1.Dock = DockStyle.Top
        Panel1.Location = New Point(0, 0)
        Panel1.Margin = New Padding(3, 2, 3, 2)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(720, 108)
        Panel1.TabIndex = 0
        ' 
        ' BtOpenDirectory2
        ' 
        BtOpenDirectory2.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtOpenDirectory2.Location = New Point(639, 59)
        BtOpenDirectory2.Name = "BtOpenDirectory2"
        BtOpenDirectory2.Size = New Size(69, 31)
        BtOpenDirectory2.TabIndex = 5
        BtOpenDirectory2.Text = "開く"
        BtOpenDirectory2.UseVisualStyleBackColor = True
        ' 
        ' BtOpenDirectory1
        ' 
        BtOpenDirectory1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtOpenDirectory1.Location = New Point(639, 12)
        BtOpenDirectory1.Name = "BtOpenDirectory1"
        BtOpenDirectory1.Size = New Size(69, 31)
        BtOpenDirectory1.TabIndex = 4
        BtOpenDirectory1.Text = "開く"
        BtOpenDirectory1.UseVisualStyleBackColor = True
        ' 
        ' TxPath2
        ' 
        TxPath2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        TxPath2.Location = New Point(143, 62)
        TxPath2.Name = "TxPath2"
        TxPath2.Size = New Size(490, 25)
        TxPath2.TabIndex = 3
        ' 
        ' TxPath1
        ' 
        TxPath1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        TxPath1.Location = New Point(143, 15)
        TxPath1.Name = "TxPath1"
        TxPath1.Size = New Size(490, 25)
        TxPath1.TabIndex = 2
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(12, 65)
        Label2.Name = "Label2"
        Label2.Size = New Size(125, 18)
        Label2.TabIndex = 1
        Label2.Text = "出力フォルダ:"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(12, 18)
        Label1.Name = "Label1"
        Label1.Size = New Size(125, 18)
        Label1.TabIndex = 0
        Label1.Text = "入力フォルダ:"
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(ListView1)
        Panel2.Dock = DockStyle.Fill
        Panel2.Location = New Point(0, 108)
        Panel2.Margin = New Padding(3, 2, 3, 2)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(720, 181)
        Panel2.TabIndex = 1
        ' 
        ' ListView1
        ' 
        ListView1.Dock = DockStyle.Fill
        ListView1.Location = New Point(0, 0)
        ListView1.Name = "ListView1"
        ListView1.Size = New Size(720, 181)
        ListView1.TabIndex = 0
        ListView1.UseCompatibleStateImageBehavior = False
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(BtOutput)
        Panel3.Controls.Add(BtOk)
        Panel3.Dock = DockStyle.Bottom
        Panel3.Location = New Point(0, 289)
        Panel3.Margin = New Padding(3, 2, 3, 2)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(720, 43)
        Panel3.TabIndex = 2
        ' 
        ' BtOutput
        ' 
        BtOutput.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtOutput.Location = New Point(500, 4)
        BtOutput.Name = "BtOutput"
        BtOutput.Size = New Size(101, 31)
        BtOutput.TabIndex = 1
        BtOutput.Text = "出力"
        BtOutput.UseVisualStyleBackColor = True
        ' 
        ' BtOk
        ' 
        BtOk.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtOk.Location = New Point(607, 4)
        BtOk.Margin = New Padding(3, 2, 3, 2)
        BtOk.Name = "BtOk"
        BtOk.Size = New Size(101, 31)
        BtOk.TabIndex = 0
        BtOk.Text = "閉じる"
        BtOk.UseVisualStyleBackColor = True
        ' 
        ' F040_ErrorReport
        ' 
        AutoScaleDimensions = New SizeF(9F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = BtOk
        ClientSize = New Size(720, 332)
        Controls.Add(Panel2)
        Controls.Add(Panel3)
        Controls.Add(Panel1)
        Font = New Font("BIZ UDゴシック", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Margin = New Padding(3, 2, 3, 2)
        Name = "F040_ErrorReport"
        Text = "F040_ErrorReport"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents TxPath2 As TextBox
    Friend WithEvents TxPath1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BtOk As Button
    Friend WithEvents BtOpenDirectory2 As Button
    Friend WithEvents BtOpenDirectory1 As Button
    Friend WithEvents BtOutput As Button
End Class
