<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newCard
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
        Me.HeaderPnl = New System.Windows.Forms.Panel()
        Me.HeaderLbl = New System.Windows.Forms.Label()
        Me.questionBox = New System.Windows.Forms.TextBox()
        Me.questionLbl = New System.Windows.Forms.Label()
        Me.imageLbl = New System.Windows.Forms.Label()
        Me.imageBox = New System.Windows.Forms.TextBox()
        Me.answerLbl = New System.Windows.Forms.Label()
        Me.answerBox = New System.Windows.Forms.TextBox()
        Me.submitBtn = New System.Windows.Forms.Button()
        Me.cancelBtn = New System.Windows.Forms.Button()
        Me.HeaderPnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPnl
        '
        Me.HeaderPnl.BackColor = System.Drawing.Color.White
        Me.HeaderPnl.Controls.Add(Me.HeaderLbl)
        Me.HeaderPnl.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPnl.Location = New System.Drawing.Point(-1, 1)
        Me.HeaderPnl.Name = "HeaderPnl"
        Me.HeaderPnl.Size = New System.Drawing.Size(357, 59)
        Me.HeaderPnl.TabIndex = 0
        '
        'HeaderLbl
        '
        Me.HeaderLbl.AutoSize = True
        Me.HeaderLbl.Location = New System.Drawing.Point(13, 19)
        Me.HeaderLbl.Name = "HeaderLbl"
        Me.HeaderLbl.Size = New System.Drawing.Size(90, 24)
        Me.HeaderLbl.TabIndex = 1
        Me.HeaderLbl.Text = "New Card"
        '
        'questionBox
        '
        Me.questionBox.Location = New System.Drawing.Point(82, 91)
        Me.questionBox.Name = "questionBox"
        Me.questionBox.Size = New System.Drawing.Size(237, 21)
        Me.questionBox.TabIndex = 1
        '
        'questionLbl
        '
        Me.questionLbl.AutoSize = True
        Me.questionLbl.Location = New System.Drawing.Point(24, 94)
        Me.questionLbl.Name = "questionLbl"
        Me.questionLbl.Size = New System.Drawing.Size(52, 13)
        Me.questionLbl.TabIndex = 2
        Me.questionLbl.Text = "Question:"
        '
        'imageLbl
        '
        Me.imageLbl.AutoSize = True
        Me.imageLbl.Location = New System.Drawing.Point(36, 121)
        Me.imageLbl.Name = "imageLbl"
        Me.imageLbl.Size = New System.Drawing.Size(40, 13)
        Me.imageLbl.TabIndex = 4
        Me.imageLbl.Text = "Image:"
        '
        'imageBox
        '
        Me.imageBox.Location = New System.Drawing.Point(82, 118)
        Me.imageBox.Name = "imageBox"
        Me.imageBox.Size = New System.Drawing.Size(237, 21)
        Me.imageBox.TabIndex = 3
        '
        'answerLbl
        '
        Me.answerLbl.AutoSize = True
        Me.answerLbl.Location = New System.Drawing.Point(31, 148)
        Me.answerLbl.Name = "answerLbl"
        Me.answerLbl.Size = New System.Drawing.Size(45, 13)
        Me.answerLbl.TabIndex = 6
        Me.answerLbl.Text = "Answer:"
        '
        'answerBox
        '
        Me.answerBox.Location = New System.Drawing.Point(82, 145)
        Me.answerBox.Multiline = True
        Me.answerBox.Name = "answerBox"
        Me.answerBox.Size = New System.Drawing.Size(237, 79)
        Me.answerBox.TabIndex = 5
        '
        'submitBtn
        '
        Me.submitBtn.Location = New System.Drawing.Point(160, 230)
        Me.submitBtn.Name = "submitBtn"
        Me.submitBtn.Size = New System.Drawing.Size(97, 23)
        Me.submitBtn.TabIndex = 7
        Me.submitBtn.Text = "Add Card"
        Me.submitBtn.UseVisualStyleBackColor = True
        '
        'cancelBtn
        '
        Me.cancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelBtn.Location = New System.Drawing.Point(263, 230)
        Me.cancelBtn.Name = "cancelBtn"
        Me.cancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.cancelBtn.TabIndex = 8
        Me.cancelBtn.Text = "Cancel"
        Me.cancelBtn.UseVisualStyleBackColor = True
        '
        'newCard
        '
        Me.AcceptButton = Me.submitBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancelBtn
        Me.ClientSize = New System.Drawing.Size(350, 265)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.submitBtn)
        Me.Controls.Add(Me.answerLbl)
        Me.Controls.Add(Me.answerBox)
        Me.Controls.Add(Me.imageLbl)
        Me.Controls.Add(Me.imageBox)
        Me.Controls.Add(Me.questionLbl)
        Me.Controls.Add(Me.questionBox)
        Me.Controls.Add(Me.HeaderPnl)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "newCard"
        Me.ShowInTaskbar = False
        Me.Text = "Add New Card"
        Me.HeaderPnl.ResumeLayout(False)
        Me.HeaderPnl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderPnl As System.Windows.Forms.Panel
    Friend WithEvents HeaderLbl As System.Windows.Forms.Label
    Friend WithEvents questionBox As System.Windows.Forms.TextBox
    Friend WithEvents questionLbl As System.Windows.Forms.Label
    Friend WithEvents imageLbl As System.Windows.Forms.Label
    Friend WithEvents imageBox As System.Windows.Forms.TextBox
    Friend WithEvents answerLbl As System.Windows.Forms.Label
    Friend WithEvents answerBox As System.Windows.Forms.TextBox
    Friend WithEvents submitBtn As System.Windows.Forms.Button
    Friend WithEvents cancelBtn As System.Windows.Forms.Button
End Class
