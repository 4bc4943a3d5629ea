<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.setSelectBox = New System.Windows.Forms.ComboBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.question = New System.Windows.Forms.ColumnHeader
        Me.imgCol = New System.Windows.Forms.ColumnHeader
        Me.answer = New System.Windows.Forms.ColumnHeader
        Me.NewSetBtn = New System.Windows.Forms.Button
        Me.DeleteSetBtn = New System.Windows.Forms.Button
        Me.AddQuestBtn = New System.Windows.Forms.Button
        Me.RemQuestBtn = New System.Windows.Forms.Button
        Me.EditQuestBtn = New System.Windows.Forms.Button
        Me.TestQuestionBtn = New System.Windows.Forms.Button
        Me.helpBtn = New System.Windows.Forms.PictureBox
        Me.helpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.playSetBtn = New System.Windows.Forms.Button
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.helpBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.helpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(75, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 35)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Flash Card"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(-3, -3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(72, 61)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 15
        Me.PictureBox5.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Location = New System.Drawing.Point(-3, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(521, 60)
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'setSelectBox
        '
        Me.setSelectBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.setSelectBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.setSelectBox.FormattingEnabled = True
        Me.setSelectBox.Location = New System.Drawing.Point(12, 67)
        Me.setSelectBox.Name = "setSelectBox"
        Me.setSelectBox.Size = New System.Drawing.Size(397, 21)
        Me.setSelectBox.TabIndex = 18
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.question, Me.imgCol, Me.answer})
        Me.ListView1.Location = New System.Drawing.Point(-3, 94)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(511, 222)
        Me.ListView1.TabIndex = 19
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'question
        '
        Me.question.Text = "Question"
        Me.question.Width = 211
        '
        'imgCol
        '
        Me.imgCol.Text = "Image"
        Me.imgCol.Width = 141
        '
        'answer
        '
        Me.answer.Text = "Answer"
        Me.answer.Width = 150
        '
        'NewSetBtn
        '
        Me.NewSetBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NewSetBtn.Location = New System.Drawing.Point(415, 67)
        Me.NewSetBtn.Name = "NewSetBtn"
        Me.NewSetBtn.Size = New System.Drawing.Size(22, 23)
        Me.NewSetBtn.TabIndex = 20
        Me.NewSetBtn.Text = "+"
        Me.NewSetBtn.UseVisualStyleBackColor = True
        '
        'DeleteSetBtn
        '
        Me.DeleteSetBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteSetBtn.Location = New System.Drawing.Point(434, 67)
        Me.DeleteSetBtn.Name = "DeleteSetBtn"
        Me.DeleteSetBtn.Size = New System.Drawing.Size(22, 23)
        Me.DeleteSetBtn.TabIndex = 20
        Me.DeleteSetBtn.Text = "-"
        Me.DeleteSetBtn.UseVisualStyleBackColor = True
        '
        'AddQuestBtn
        '
        Me.AddQuestBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddQuestBtn.Location = New System.Drawing.Point(443, 314)
        Me.AddQuestBtn.Name = "AddQuestBtn"
        Me.AddQuestBtn.Size = New System.Drawing.Size(22, 23)
        Me.AddQuestBtn.TabIndex = 20
        Me.AddQuestBtn.Text = "+"
        Me.AddQuestBtn.UseVisualStyleBackColor = True
        '
        'RemQuestBtn
        '
        Me.RemQuestBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RemQuestBtn.Location = New System.Drawing.Point(480, 314)
        Me.RemQuestBtn.Name = "RemQuestBtn"
        Me.RemQuestBtn.Size = New System.Drawing.Size(22, 23)
        Me.RemQuestBtn.TabIndex = 20
        Me.RemQuestBtn.Text = "-"
        Me.RemQuestBtn.UseVisualStyleBackColor = True
        '
        'EditQuestBtn
        '
        Me.EditQuestBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditQuestBtn.Location = New System.Drawing.Point(462, 314)
        Me.EditQuestBtn.Name = "EditQuestBtn"
        Me.EditQuestBtn.Size = New System.Drawing.Size(22, 23)
        Me.EditQuestBtn.TabIndex = 20
        Me.EditQuestBtn.Text = "/"
        Me.EditQuestBtn.UseVisualStyleBackColor = True
        '
        'TestQuestionBtn
        '
        Me.TestQuestionBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestQuestionBtn.Location = New System.Drawing.Point(380, 314)
        Me.TestQuestionBtn.Name = "TestQuestionBtn"
        Me.TestQuestionBtn.Size = New System.Drawing.Size(57, 23)
        Me.TestQuestionBtn.TabIndex = 20
        Me.TestQuestionBtn.Text = "Preview"
        Me.TestQuestionBtn.UseVisualStyleBackColor = True
        '
        'helpBtn
        '
        Me.helpBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.helpBtn.Image = CType(resources.GetObject("helpBtn.Image"), System.Drawing.Image)
        Me.helpBtn.Location = New System.Drawing.Point(484, 1)
        Me.helpBtn.Name = "helpBtn"
        Me.helpBtn.Size = New System.Drawing.Size(20, 19)
        Me.helpBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.helpBtn.TabIndex = 65
        Me.helpBtn.TabStop = False
        '
        'helpMenu
        '
        Me.helpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuItem, Me.ToolStripSeparator1, Me.AboutMenuItem})
        Me.helpMenu.Name = "ContextMenuStrip1"
        Me.helpMenu.Size = New System.Drawing.Size(166, 54)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.HelpMenuItem.Text = "Help"
        Me.HelpMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AboutMenuItem.Text = "About Flash Card"
        '
        'playSetBtn
        '
        Me.playSetBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.playSetBtn.Location = New System.Drawing.Point(462, 67)
        Me.playSetBtn.Name = "playSetBtn"
        Me.playSetBtn.Size = New System.Drawing.Size(40, 23)
        Me.playSetBtn.TabIndex = 66
        Me.playSetBtn.Text = "Play"
        Me.playSetBtn.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 336)
        Me.Controls.Add(Me.playSetBtn)
        Me.Controls.Add(Me.NewSetBtn)
        Me.Controls.Add(Me.helpBtn)
        Me.Controls.Add(Me.TestQuestionBtn)
        Me.Controls.Add(Me.AddQuestBtn)
        Me.Controls.Add(Me.EditQuestBtn)
        Me.Controls.Add(Me.RemQuestBtn)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.setSelectBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DeleteSetBtn)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.Text = "Flash Card"
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.helpBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.helpMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents setSelectBox As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents NewSetBtn As System.Windows.Forms.Button
    Friend WithEvents DeleteSetBtn As System.Windows.Forms.Button
    Friend WithEvents AddQuestBtn As System.Windows.Forms.Button
    Friend WithEvents RemQuestBtn As System.Windows.Forms.Button
    Friend WithEvents EditQuestBtn As System.Windows.Forms.Button
    Friend WithEvents question As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents answer As System.Windows.Forms.ColumnHeader
    Friend WithEvents TestQuestionBtn As System.Windows.Forms.Button
    Friend WithEvents helpBtn As System.Windows.Forms.PictureBox
    Friend WithEvents helpMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents playSetBtn As System.Windows.Forms.Button

End Class
