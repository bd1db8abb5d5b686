<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverwrite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelOrigFile = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelDestFile = New System.Windows.Forms.Label
        Me.LabelEndMessage = New System.Windows.Forms.Label
        Me.cmdYes = New System.Windows.Forms.Button
        Me.cmdNo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "JPEG Optimizer is trying to optimize the following file:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelOrigFile
        '
        Me.LabelOrigFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOrigFile.Location = New System.Drawing.Point(12, 39)
        Me.LabelOrigFile.Name = "LabelOrigFile"
        Me.LabelOrigFile.Size = New System.Drawing.Size(268, 18)
        Me.LabelOrigFile.TabIndex = 1
        Me.LabelOrigFile.Text = "LabelOrigFile"
        Me.LabelOrigFile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "By saving as filename:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDestFile
        '
        Me.LabelDestFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDestFile.Location = New System.Drawing.Point(12, 100)
        Me.LabelDestFile.Name = "LabelDestFile"
        Me.LabelDestFile.Size = New System.Drawing.Size(268, 18)
        Me.LabelDestFile.TabIndex = 3
        Me.LabelDestFile.Text = "LabelDestFile"
        Me.LabelDestFile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelEndMessage
        '
        Me.LabelEndMessage.Location = New System.Drawing.Point(12, 124)
        Me.LabelEndMessage.Name = "LabelEndMessage"
        Me.LabelEndMessage.Size = New System.Drawing.Size(268, 52)
        Me.LabelEndMessage.TabIndex = 4
        Me.LabelEndMessage.Text = "File xxx already exists. Would you like to overwrite this file?"
        '
        'cmdYes
        '
        Me.cmdYes.Location = New System.Drawing.Point(91, 179)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(60, 23)
        Me.cmdYes.TabIndex = 5
        Me.cmdYes.Text = "Yes"
        Me.cmdYes.UseVisualStyleBackColor = True
        '
        'cmdNo
        '
        Me.cmdNo.Location = New System.Drawing.Point(157, 179)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(55, 23)
        Me.cmdNo.TabIndex = 6
        Me.cmdNo.Text = "No"
        Me.cmdNo.UseVisualStyleBackColor = True
        '
        'frmOverwrite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 218)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYes)
        Me.Controls.Add(Me.LabelEndMessage)
        Me.Controls.Add(Me.LabelDestFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelOrigFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOverwrite"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "File Already Exists"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelOrigFile As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelDestFile As System.Windows.Forms.Label
    Friend WithEvents LabelEndMessage As System.Windows.Forms.Label
    Friend WithEvents cmdYes As System.Windows.Forms.Button
    Friend WithEvents cmdNo As System.Windows.Forms.Button
End Class
