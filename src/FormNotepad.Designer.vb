<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormNotepad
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
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.RichTextBox_Message = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(464, 607)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(75, 26)
        Me.Button_Close.TabIndex = 1
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'RichTextBox_Message
        '
        Me.RichTextBox_Message.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Message.Location = New System.Drawing.Point(12, 13)
        Me.RichTextBox_Message.Name = "RichTextBox_Message"
        Me.RichTextBox_Message.Size = New System.Drawing.Size(527, 588)
        Me.RichTextBox_Message.TabIndex = 2
        Me.RichTextBox_Message.Text = ""
        '
        'FormNotepad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 645)
        Me.Controls.Add(Me.RichTextBox_Message)
        Me.Controls.Add(Me.Button_Close)
        Me.Name = "FormNotepad"
        Me.Text = "FormNotepad"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Close As Button
    Friend WithEvents RichTextBox_Message As RichTextBox
End Class
