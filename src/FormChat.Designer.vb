<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChat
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChat))
        Me.TextBox_user = New System.Windows.Forms.TextBox()
        Me.Timer_refresh = New System.Windows.Forms.Timer(Me.components)
        Me.RichTextBox_Chat = New System.Windows.Forms.RichTextBox()
        Me.TextBox_message = New System.Windows.Forms.TextBox()
        Me.Button_send = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_channel = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_user
        '
        Me.TextBox_user.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_user.Location = New System.Drawing.Point(98, 12)
        Me.TextBox_user.Name = "TextBox_user"
        Me.TextBox_user.Size = New System.Drawing.Size(115, 20)
        Me.TextBox_user.TabIndex = 1
        '
        'Timer_refresh
        '
        '
        'RichTextBox_Chat
        '
        Me.RichTextBox_Chat.Location = New System.Drawing.Point(12, 50)
        Me.RichTextBox_Chat.Name = "RichTextBox_Chat"
        Me.RichTextBox_Chat.Size = New System.Drawing.Size(408, 402)
        Me.RichTextBox_Chat.TabIndex = 2
        Me.RichTextBox_Chat.TabStop = False
        Me.RichTextBox_Chat.Text = ""
        '
        'TextBox_message
        '
        Me.TextBox_message.Location = New System.Drawing.Point(12, 460)
        Me.TextBox_message.Name = "TextBox_message"
        Me.TextBox_message.Size = New System.Drawing.Size(327, 20)
        Me.TextBox_message.TabIndex = 3
        '
        'Button_send
        '
        Me.Button_send.Location = New System.Drawing.Point(345, 458)
        Me.Button_send.Name = "Button_send"
        Me.Button_send.Size = New System.Drawing.Size(75, 23)
        Me.Button_send.TabIndex = 4
        Me.Button_send.Text = "Send"
        Me.Button_send.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "User name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(236, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Channel (0-999)"
        '
        'TextBox_channel
        '
        Me.TextBox_channel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_channel.Location = New System.Drawing.Point(345, 12)
        Me.TextBox_channel.MaxLength = 3
        Me.TextBox_channel.Name = "TextBox_channel"
        Me.TextBox_channel.Size = New System.Drawing.Size(75, 20)
        Me.TextBox_channel.TabIndex = 2
        '
        'FormChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 493)
        Me.Controls.Add(Me.TextBox_channel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_send)
        Me.Controls.Add(Me.TextBox_message)
        Me.Controls.Add(Me.RichTextBox_Chat)
        Me.Controls.Add(Me.TextBox_user)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormChat"
        Me.Text = "Chat"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_user As System.Windows.Forms.TextBox
    Friend WithEvents Timer_refresh As System.Windows.Forms.Timer
    Friend WithEvents RichTextBox_Chat As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox_message As System.Windows.Forms.TextBox
    Friend WithEvents Button_send As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_channel As System.Windows.Forms.TextBox
End Class
