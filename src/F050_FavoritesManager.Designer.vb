<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F050_FavoritesManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Panel1 = New Panel()
        ListView1 = New ListView()
        Panel2 = New Panel()
        BtnAdd2 = New Button()
        BtnAdd1 = New Button()
        BtnRemove = New Button()
        BtnEdit = New Button()
        Panel3 = New Panel()
        BtnCancel = New Button()
        BtnSave = New Button()
        Panel4 = New Panel()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        Panel3.SuspendLayout()
        Panel4.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(ListView1)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(0, 0)
        Panel1.Margin = New Padding(3, 2, 3, 2)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(524, 406)
        Panel1.TabIndex = 0
        ' 
        ' ListView1
        ' 
        ListView1.Dock = DockStyle.Fill
        ListView1.Location = New Point(0, 0)
        ListView1.Margin = New Padding(3, 2, 3, 2)
        ListView1.Name = "ListView1"
        ListView1.Size = New Size(524, 406)
        ListView1.TabIndex = 0
        ListView1.UseCompatibleStateImageBehavior = False
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(BtnAdd2)
        Panel2.Controls.Add(BtnAdd1)
        Panel2.Controls.Add(BtnRemove)
        Panel2.Controls.Add(BtnEdit)
        Panel2.Dock = DockStyle.Right
        Panel2.Location = New Point(524, 0)
        Panel2.Margin = New Padding(3, 2, 3, 2)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(143, 406)
        Panel2.TabIndex = 0
        ' 
        ' BtnAdd2
        ' 
        BtnAdd2.Location = New Point(17, 96)
        BtnAdd2.Margin = New Padding(3, 2, 3, 2)
        BtnAdd2.Name = "BtnAdd2"
        BtnAdd2.Size = New Size(101, 67)
        BtnAdd2.TabIndex = 3
        BtnAdd2.Text = "新規登録" & vbCrLf & "(出力用)"
        BtnAdd2.UseVisualStyleBackColor = True
        ' 
        ' BtnAdd1
        ' 
        BtnAdd1.Location = New Point(17, 25)
        BtnAdd1.Margin = New Padding(3, 2, 3, 2)
        BtnAdd1.Name = "BtnAdd1"
        BtnAdd1.Size = New Size(101, 67)
        BtnAdd1.TabIndex = 0
        BtnAdd1.Text = "新規登録" & vbCrLf & "(入力用)"
        BtnAdd1.UseVisualStyleBackColor = True
        ' 
        ' BtnRemove
        ' 
        BtnRemove.Location = New Point(17, 218)
        BtnRemove.Margin = New Padding(3, 2, 3, 2)
        BtnRemove.Name = "BtnRemove"
        BtnRemove.Size = New Size(101, 42)
        BtnRemove.TabIndex = 2
        BtnRemove.Text = "削除"
        BtnRemove.UseVisualStyleBackColor = True
        ' 
        ' BtnEdit
        ' 
        BtnEdit.Location = New Point(17, 171)
        BtnEdit.Margin = New Padding(3, 2, 3, 2)
        BtnEdit.Name = "BtnEdit"
        BtnEdit.Size = New Size(101, 42)
        BtnEdit.TabIndex = 1
        BtnEdit.Text = "編集"
        BtnEdit.UseVisualStyleBackColor = True
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(BtnCancel)
        Panel3.Controls.Add(BtnSave)
        Panel3.Dock = DockStyle.Bottom
        Panel3.Location = New Point(0, 406)
        Panel3.Margin = New Padding(3, 2, 3, 2)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(667, 53)
        Panel3.TabIndex = 1
        ' 
        ' BtnCancel
        ' 
        BtnCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnCancel.Location = New Point(539, 7)
        BtnCancel.Margin = New Padding(3, 2, 3, 2)
        BtnCancel.Name = "BtnCancel"
        BtnCancel.Size = New Size(117, 38)
        BtnCancel.TabIndex = 1
        BtnCancel.Text = "キャンセル"
        BtnCancel.UseVisualStyleBackColor = True
        ' 
        ' BtnSave
        ' 
        BtnSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnSave.Location = New Point(419, 7)
        BtnSave.Margin = New Padding(3, 2, 3, 2)
        BtnSave.Name = "BtnSave"
        BtnSave.Size = New Size(117, 38)
        BtnSave.TabIndex = 0
        BtnSave.Text = "保存"
        BtnSave.UseVisualStyleBackColor = True
        ' 
        ' Panel4
        ' 
        Panel4.Controls.Add(Panel1)
        Panel4.Controls.Add(Panel2)
        Panel4.Dock = DockStyle.Fill
        Panel4.Location = New Point(0, 0)
        Panel4.Margin = New Padding(3, 2, 3, 2)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(667, 406)
        Panel4.TabIndex = 2
        ' 
        ' F050_FavoritesManager
        ' 
        AutoScaleDimensions = New SizeF(9F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(667, 459)
        Controls.Add(Panel4)
        Controls.Add(Panel3)
        Font = New Font("BIZ UDゴシック", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Margin = New Padding(3, 2, 3, 2)
        Name = "F050_FavoritesManager"
        Text = "F050_FavoritesManager"
        Panel1.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents BtnRemove As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnAdd1 As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnAdd2 As Button
End Class
