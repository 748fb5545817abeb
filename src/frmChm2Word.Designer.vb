<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChm2Word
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
        Me.txtCHM = New System.Windows.Forms.TextBox
        Me.btnOpen = New System.Windows.Forms.Button
        Me.lblCHM = New System.Windows.Forms.Label
        Me.btnConvert = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.oflCHM = New System.Windows.Forms.OpenFileDialog
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtCHM
        '
        Me.txtCHM.Location = New System.Drawing.Point(115, 12)
        Me.txtCHM.Name = "txtCHM"
        Me.txtCHM.Size = New System.Drawing.Size(338, 20)
        Me.txtCHM.TabIndex = 0
        '
        'btnOpen
        '
        Me.btnOpen.AutoSize = True
        Me.btnOpen.Location = New System.Drawing.Point(459, 12)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(75, 23)
        Me.btnOpen.TabIndex = 1
        Me.btnOpen.Text = "..."
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'lblCHM
        '
        Me.lblCHM.AutoSize = True
        Me.lblCHM.Location = New System.Drawing.Point(12, 17)
        Me.lblCHM.Name = "lblCHM"
        Me.lblCHM.Size = New System.Drawing.Size(97, 13)
        Me.lblCHM.TabIndex = 2
        Me.lblCHM.Text = "CHM FILE or folder"
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(459, 68)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(75, 23)
        Me.btnConvert.TabIndex = 3
        Me.btnConvert.Text = "&Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(15, 68)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'oflCHM
        '
        Me.oflCHM.DefaultExt = "*.chm"
        Me.oflCHM.FileName = "Select CHM File"
        Me.oflCHM.Filter = "*.chm | *.chm"
        Me.oflCHM.RestoreDirectory = True
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMessage.Location = New System.Drawing.Point(12, 35)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(441, 30)
        Me.lblMessage.TabIndex = 5
        Me.lblMessage.Text = "Message"
        Me.lblMessage.Visible = False
        '
        'frmChm2Word
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 103)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.lblCHM)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.txtCHM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmChm2Word"
        Me.Text = "Chm To Word"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCHM As System.Windows.Forms.TextBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lblCHM As System.Windows.Forms.Label
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents oflCHM As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblMessage As System.Windows.Forms.Label

End Class
