<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlertForm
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
        Me.progressBar1 = New System.Windows.Forms.ProgressBar()
        Me.label_Header_Message = New System.Windows.Forms.Label()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.Label_Info_Message = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'progressBar1
        '
        Me.progressBar1.Location = New System.Drawing.Point(44, 25)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.Size = New System.Drawing.Size(195, 23)
        Me.progressBar1.TabIndex = 2
        '
        'label_Header_Message
        '
        Me.label_Header_Message.AutoSize = True
        Me.label_Header_Message.Location = New System.Drawing.Point(41, 9)
        Me.label_Header_Message.Name = "label_Header_Message"
        Me.label_Header_Message.Size = New System.Drawing.Size(127, 13)
        Me.label_Header_Message.TabIndex = 3
        Me.label_Header_Message.Text = "In progress, please wait..."
        '
        'buttonCancel
        '
        Me.buttonCancel.Location = New System.Drawing.Point(197, 91)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 4
        Me.buttonCancel.Text = "Cancel"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'Label_Info_Message
        '
        Me.Label_Info_Message.AutoSize = True
        Me.Label_Info_Message.Location = New System.Drawing.Point(44, 69)
        Me.Label_Info_Message.Name = "Label_Info_Message"
        Me.Label_Info_Message.Size = New System.Drawing.Size(63, 13)
        Me.Label_Info_Message.TabIndex = 5
        Me.Label_Info_Message.Text = "informations"
        '
        'AlertForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 126)
        Me.Controls.Add(Me.Label_Info_Message)
        Me.Controls.Add(Me.buttonCancel)
        Me.Controls.Add(Me.label_Header_Message)
        Me.Controls.Add(Me.progressBar1)
        Me.Name = "AlertForm"
        Me.Text = "Processing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents progressBar1 As System.Windows.Forms.ProgressBar
    Private WithEvents label_Header_Message As System.Windows.Forms.Label
    Private WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents Label_Info_Message As System.Windows.Forms.Label
End Class
