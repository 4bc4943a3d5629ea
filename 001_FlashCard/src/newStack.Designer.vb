<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newStack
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
        Me.nameBox = New System.Windows.Forms.TextBox()
        Me.nameLbl = New System.Windows.Forms.Label()
        Me.authorLbl = New System.Windows.Forms.Label()
        Me.authorBox = New System.Windows.Forms.TextBox()
        Me.descrLbl = New System.Windows.Forms.Label()
        Me.descrBox = New System.Windows.Forms.TextBox()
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
        Me.HeaderLbl.Size = New System.Drawing.Size(126, 24)
        Me.HeaderLbl.TabIndex = 1
        Me.HeaderLbl.Text = "New Card Set"
        '
        'nameBox
        '
        Me.nameBox.Location = New System.Drawing.Point(82, 91)
        Me.nameBox.Name = "nameBox"
        Me.nameBox.Size = New System.Drawing.Size(237, 21)
        Me.nameBox.TabIndex = 1
        '
        'nameLbl
        '
        Me.nameLbl.AutoSize = True
        Me.nameLbl.Location = New System.Drawing.Point(38, 94)
        Me.nameLbl.Name = "nameLbl"
        Me.nameLbl.Size = New System.Drawing.Size(38, 13)
        Me.nameLbl.TabIndex = 2
        Me.nameLbl.Text = "Name:"
        '
        'authorLbl
        '
        Me.authorLbl.AutoSize = True
        Me.authorLbl.Location = New System.Drawing.Point(32, 121)
        Me.authorLbl.Name = "authorLbl"
        Me.authorLbl.Size = New System.Drawing.Size(44, 13)
        Me.authorLbl.TabIndex = 4
        Me.authorLbl.Text = "Author:"
        '
        'authorBox
        '
        Me.authorBox.Location = New System.Drawing.Point(82, 118)
        Me.authorBox.Name = "authorBox"
        Me.authorBox.Size = New System.Drawing.Size(237, 21)
        Me.authorBox.TabIndex = 3
        '
        'descrLbl
        '
        Me.descrLbl.AutoSize = True
        Me.descrLbl.Location = New System.Drawing.Point(12, 148)
        Me.descrLbl.Name = "descrLbl"
        Me.descrLbl.Size = New System.Drawing.Size(64, 13)
        Me.descrLbl.TabIndex = 6
        Me.descrLbl.Text = "Description:"
        '
        'descrBox
        '
        Me.descrBox.Location = New System.Drawing.Point(82, 145)
        Me.descrBox.Multiline = True
        Me.descrBox.Name = "descrBox"
        Me.descrBox.Size = New System.Drawing.Size(237, 79)
        Me.descrBox.TabIndex = 5
        '
        'submitBtn
        '
        Me.submitBtn.Location = New System.Drawing.Point(160, 230)
        Me.submitBtn.Name = "submitBtn"
        Me.submitBtn.Size = New System.Drawing.Size(97, 23)
        Me.submitBtn.TabIndex = 7
        Me.submitBtn.Text = "Create Card Set"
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
        'newStack
        '
        Me.AcceptButton = Me.submitBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancelBtn
        Me.ClientSize = New System.Drawing.Size(350, 265)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.submitBtn)
        Me.Controls.Add(Me.descrLbl)
        Me.Controls.Add(Me.descrBox)
        Me.Controls.Add(Me.authorLbl)
        Me.Controls.Add(Me.authorBox)
        Me.Controls.Add(Me.nameLbl)
        Me.Controls.Add(Me.nameBox)
        Me.Controls.Add(Me.HeaderPnl)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "newStack"
        Me.ShowInTaskbar = False
        Me.Text = "Add New Card Set"
        Me.HeaderPnl.ResumeLayout(False)
        Me.HeaderPnl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderPnl As System.Windows.Forms.Panel
    Friend WithEvents HeaderLbl As System.Windows.Forms.Label
    Friend WithEvents nameBox As System.Windows.Forms.TextBox
    Friend WithEvents nameLbl As System.Windows.Forms.Label
    Friend WithEvents authorLbl As System.Windows.Forms.Label
    Friend WithEvents authorBox As System.Windows.Forms.TextBox
    Friend WithEvents descrLbl As System.Windows.Forms.Label
    Friend WithEvents descrBox As System.Windows.Forms.TextBox
    Friend WithEvents submitBtn As System.Windows.Forms.Button
    Friend WithEvents cancelBtn As System.Windows.Forms.Button
End Class
