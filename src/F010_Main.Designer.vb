<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F010_Main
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
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label5 = New Label()
        Label6 = New Label()
        Label7 = New Label()
        cbInput = New ComboBox()
        cbOutput = New ComboBox()
        cbFormat = New ComboBox()
        nudQuality = New NumericUpDown()
        cbRotate = New ComboBox()
        txDpi = New TextBox()
        nudThreads = New NumericUpDown()
        btFavorites = New Button()
        btAbout = New Button()
        btConvert = New Button()
        CType(nudQuality, ComponentModel.ISupportInitialize).BeginInit()
        CType(nudThreads, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(12, 18)
        Label1.Name = "Label1"
        Label1.Size = New Size(107, 18)
        Label1.TabIndex = 0
        Label1.Text = "入力フォルダ"
        ' 
        ' cbInput
        ' 
        cbInput.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        cbInput.Location = New Point(130, 15)
        cbInput.Name = "cbInput"
        cbInput.Size = New Size(570, 26)
        cbInput.TabIndex = 1
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(12, 55)
        Label2.Name = "Label2"
        Label2.Size = New Size(107, 18)
        Label2.TabIndex = 2
        Label2.Text = "出力フォルダ"
        ' 
        ' cbOutput
        ' 
        cbOutput.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        cbOutput.Location = New Point(130, 52)
        cbOutput.Name = "cbOutput"
        cbOutput.Size = New Size(570, 26)
        cbOutput.TabIndex = 3
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(12, 95)
        Label3.Name = "Label3"
        Label3.Size = New Size(44, 18)
        Label3.TabIndex = 4
        Label3.Text = "形式"
        ' 
        ' cbFormat
        ' 
        cbFormat.DropDownStyle = ComboBoxStyle.DropDownList
        cbFormat.Items.AddRange(New Object() {"Jpeg", "Png", "Bmp", "Gif", "Tiff", "WebP"})
        cbFormat.Location = New Point(130, 92)
        cbFormat.Name = "cbFormat"
        cbFormat.Size = New Size(120, 26)
        cbFormat.TabIndex = 5
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(270, 95)
        Label4.Name = "Label4"
        Label4.Size = New Size(44, 18)
        Label4.TabIndex = 6
        Label4.Text = "品質"
        ' 
        ' nudQuality
        ' 
        nudQuality.Location = New Point(330, 92)
        nudQuality.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudQuality.Name = "nudQuality"
        nudQuality.Size = New Size(70, 25)
        nudQuality.TabIndex = 7
        nudQuality.Value = New Decimal(New Integer() {90, 0, 0, 0})
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(420, 95)
        Label5.Name = "Label5"
        Label5.Size = New Size(44, 18)
        Label5.TabIndex = 8
        Label5.Text = "回転"
        ' 
        ' cbRotate
        ' 
        cbRotate.DropDownStyle = ComboBoxStyle.DropDownList
        cbRotate.Items.AddRange(New Object() {"0", "90", "180", "270"})
        cbRotate.Location = New Point(480, 92)
        cbRotate.Name = "cbRotate"
        cbRotate.Size = New Size(70, 26)
        cbRotate.TabIndex = 9
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(12, 132)
        Label6.Name = "Label6"
        Label6.Size = New Size(35, 18)
        Label6.TabIndex = 10
        Label6.Text = "DPI"
        ' 
        ' txDpi
        ' 
        txDpi.Location = New Point(130, 129)
        txDpi.Name = "txDpi"
        txDpi.Size = New Size(120, 25)
        txDpi.TabIndex = 11
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(270, 132)
        Label7.Name = "Label7"
        Label7.Size = New Size(89, 18)
        Label7.TabIndex = 12
        Label7.Text = "スレッド数"
        ' 
        ' nudThreads
        ' 
        nudThreads.Location = New Point(370, 129)
        nudThreads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudThreads.Name = "nudThreads"
        nudThreads.Size = New Size(60, 25)
        nudThreads.TabIndex = 13
        nudThreads.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' btFavorites
        ' 
        btFavorites.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btFavorites.Location = New Point(12, 176)
        btFavorites.Name = "btFavorites"
        btFavorites.Size = New Size(170, 34)
        btFavorites.TabIndex = 14
        btFavorites.Text = "お気に入りの管理"
        btFavorites.UseVisualStyleBackColor = True
        ' 
        ' btAbout
        ' 
        btAbout.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        btAbout.Location = New Point(188, 176)
        btAbout.Name = "btAbout"
        btAbout.Size = New Size(112, 34)
        btAbout.TabIndex = 15
        btAbout.Text = "About"
        btAbout.UseVisualStyleBackColor = True
        ' 
        ' btConvert
        ' 
        btConvert.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btConvert.Location = New Point(588, 176)
        btConvert.Name = "btConvert"
        btConvert.Size = New Size(112, 34)
        btConvert.TabIndex = 16
        btConvert.Text = "変換"
        btConvert.UseVisualStyleBackColor = True
        ' 
        ' F010_Main
        ' 
        AllowDrop = True
        AutoScaleDimensions = New SizeF(9F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(712, 222)
        Controls.Add(Label1)
        Controls.Add(cbInput)
        Controls.Add(Label2)
        Controls.Add(cbOutput)
        Controls.Add(Label3)
        Controls.Add(cbFormat)
        Controls.Add(Label4)
        Controls.Add(nudQuality)
        Controls.Add(Label5)
        Controls.Add(cbRotate)
        Controls.Add(Label6)
        Controls.Add(txDpi)
        Controls.Add(Label7)
        Controls.Add(nudThreads)
        Controls.Add(btFavorites)
        Controls.Add(btAbout)
        Controls.Add(btConvert)
        Font = New Font("BIZ UDゴシック", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Margin = New Padding(3, 2, 3, 2)
        Name = "F010_Main"
        Text = "吉田式画像変換器"
        CType(nudQuality, ComponentModel.ISupportInitialize).EndInit()
        CType(nudThreads, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cbInput As ComboBox
    Friend WithEvents cbOutput As ComboBox
    Friend WithEvents cbFormat As ComboBox
    Friend WithEvents nudQuality As NumericUpDown
    Friend WithEvents cbRotate As ComboBox
    Friend WithEvents txDpi As TextBox
    Friend WithEvents nudThreads As NumericUpDown
    Friend WithEvents btFavorites As Button
    Friend WithEvents btAbout As Button
    Friend WithEvents btConvert As Button
End Class
