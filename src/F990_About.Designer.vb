<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F990_About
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

    'Windows フォーム デザイナーで必要です
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Panel1 = New Panel()
        Panel4 = New Panel()
        ListView1 = New ListView()
        Panel3 = New Panel()
        Label12 = New Label()
        LinkLabel2 = New LinkLabel()
        Label11 = New Label()
        BtToClipboard = New Button()
        Label10 = New Label()
        Label9 = New Label()
        Label8 = New Label()
        Label7 = New Label()
        Label6 = New Label()
        LinkLabel1 = New LinkLabel()
        Label5 = New Label()
        Label4 = New Label()
        Label3 = New Label()
        Label2 = New Label()
        Label1 = New Label()
        PictureBox1 = New PictureBox()
        Panel2 = New Panel()
        BtClose = New Button()
        Panel1.SuspendLayout()
        Panel4.SuspendLayout()
        Panel3.SuspendLayout()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(Panel4)
        Panel1.Controls.Add(Panel3)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(0, 0)
        Panel1.Margin = New Padding(3, 2, 3, 2)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(720, 450)
        Panel1.TabIndex = 0
        ' 
        ' Panel4
        ' 
        Panel4.Controls.Add(ListView1)
        Panel4.Dock = DockStyle.Fill
        Panel4.Location = New Point(0, 302)
        Panel4.Margin = New Padding(3, 2, 3, 2)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(720, 148)
        Panel4.TabIndex = 1
        ' 
        ' ListView1
        ' 
        ListView1.Dock = DockStyle.Fill
        ListView1.Location = New Point(0, 0)
        ListView1.Margin = New Padding(3, 2, 3, 2)
        ListView1.Name = "ListView1"
        ListView1.Size = New Size(720, 148)
        ListView1.TabIndex = 0
        ListView1.UseCompatibleStateImageBehavior = False
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(Label12)
        Panel3.Controls.Add(LinkLabel2)
        Panel3.Controls.Add(Label11)
        Panel3.Controls.Add(BtToClipboard)
        Panel3.Controls.Add(Label10)
        Panel3.Controls.Add(Label9)
        Panel3.Controls.Add(Label8)
        Panel3.Controls.Add(Label7)
        Panel3.Controls.Add(Label6)
        Panel3.Controls.Add(LinkLabel1)
        Panel3.Controls.Add(Label5)
        Panel3.Controls.Add(Label4)
        Panel3.Controls.Add(Label3)
        Panel3.Controls.Add(Label2)
        Panel3.Controls.Add(Label1)
        Panel3.Controls.Add(PictureBox1)
        Panel3.Dock = DockStyle.Top
        Panel3.Location = New Point(0, 0)
        Panel3.Margin = New Padding(3, 2, 3, 2)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(720, 302)
        Panel3.TabIndex = 0
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Location = New Point(230, 231)
        Label12.Name = "Label12"
        Label12.Size = New Size(26, 18)
        Label12.TabIndex = 15
        Label12.Text = "・"
        ' 
        ' LinkLabel2
        ' 
        LinkLabel2.AutoSize = True
        LinkLabel2.Location = New Point(262, 231)
        LinkLabel2.Name = "LinkLabel2"
        LinkLabel2.Size = New Size(98, 18)
        LinkLabel2.TabIndex = 14
        LinkLabel2.TabStop = True
        LinkLabel2.Text = "LinkLabel2"
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Font = New Font("BIZ UDゴシック", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        Label11.Location = New Point(214, 202)
        Label11.Name = "Label11"
        Label11.Size = New Size(109, 20)
        Label11.TabIndex = 13
        Label11.Text = "公開サイト"
        ' 
        ' BtToClipboard
        ' 
        BtToClipboard.Font = New Font("BIZ UDゴシック", 8F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        BtToClipboard.Location = New Point(496, 160)
        BtToClipboard.Name = "BtToClipboard"
        BtToClipboard.Size = New Size(212, 34)
        BtToClipboard.TabIndex = 12
        BtToClipboard.Text = "クリップボードにコピー"
        BtToClipboard.UseVisualStyleBackColor = True
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(230, 170)
        Label10.Name = "Label10"
        Label10.Size = New Size(260, 18)
        Label10.TabIndex = 11
        Label10.Text = "contact@mail.example"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Font = New Font("BIZ UDゴシック", 10F, FontStyle.Bold)
        Label9.Location = New Point(214, 143)
        Label9.Name = "Label9"
        Label9.Size = New Size(49, 20)
        Label9.TabIndex = 10
        Label9.Text = "Mail"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(230, 116)
        Label8.Name = "Label8"
        Label8.Size = New Size(143, 18)
        Label8.TabIndex = 9
        Label8.Text = "obtevan（Norretra）"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("BIZ UDゴシック", 10F, FontStyle.Bold)
        Label7.Location = New Point(214, 89)
        Label7.Name = "Label7"
        Label7.Size = New Size(49, 20)
        Label7.TabIndex = 8
        Label7.Text = "制作"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("BIZ UDゴシック", 8F)
        Label6.Location = New Point(214, 270)
        Label6.Name = "Label6"
        Label6.Size = New Size(55, 16)
        Label6.TabIndex = 7
        Label6.Text = "Label6"
        ' 
        ' LinkLabel1
        ' 
        LinkLabel1.AutoSize = True
        LinkLabel1.Font = New Font("BIZ UDゴシック", 8F)
        LinkLabel1.Location = New Point(99, 270)
        LinkLabel1.Name = "LinkLabel1"
        LinkLabel1.Size = New Size(87, 16)
        LinkLabel1.TabIndex = 6
        LinkLabel1.TabStop = True
        LinkLabel1.Text = "LinkLabel1"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("BIZ UDゴシック", 8F)
        Label5.Location = New Point(19, 270)
        Label5.Name = "Label5"
        Label5.Size = New Size(55, 16)
        Label5.TabIndex = 5
        Label5.Text = "Label5"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Label4.Location = New Point(214, 57)
        Label4.Name = "Label4"
        Label4.Size = New Size(151, 23)
        Label4.TabIndex = 4
        Label4.Text = "© 2025 Norretra"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(546, 54)
        Label3.Name = "Label3"
        Label3.Size = New Size(62, 18)
        Label3.TabIndex = 3
        Label3.Text = "Label3"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(546, 33)
        Label2.Name = "Label2"
        Label2.Size = New Size(62, 18)
        Label2.TabIndex = 2
        Label2.Text = "Label2"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("BIZ UDゴシック", 20F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        Label1.Location = New Point(203, 14)
        Label1.Name = "Label1"
        Label1.Size = New Size(337, 40)
        Label1.TabIndex = 1
        Label1.Text = "吉田式画像変換器"
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Location = New Point(19, 12)
        PictureBox1.Margin = New Padding(3, 2, 3, 2)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(178, 176)
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(BtClose)
        Panel2.Dock = DockStyle.Bottom
        Panel2.Location = New Point(0, 450)
        Panel2.Margin = New Padding(3, 2, 3, 2)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(720, 52)
        Panel2.TabIndex = 1
        ' 
        ' BtClose
        ' 
        BtClose.Location = New Point(596, 11)
        BtClose.Name = "BtClose"
        BtClose.Size = New Size(112, 34)
        BtClose.TabIndex = 0
        BtClose.Text = "OK"
        BtClose.UseVisualStyleBackColor = True
        ' 
        ' F990_About
        ' 
        AcceptButton = BtClose
        AutoScaleDimensions = New SizeF(9F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = BtClose
        ClientSize = New Size(720, 502)
        Controls.Add(Panel1)
        Controls.Add(Panel2)
        Font = New Font("BIZ UDゴシック", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Margin = New Padding(3, 2, 3, 2)
        Name = "F990_About"
        Text = "F990_About"
        Panel1.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BtClose As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents BtToClipboard As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label11 As Label
End Class
