<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFtpLogin
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFtpLogin))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxFolder = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxPw = New System.Windows.Forms.TextBox()
        Me.LabelPw = New System.Windows.Forms.Label()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.TextBoxHost = New System.Windows.Forms.TextBox()
        Me.LabelHost = New System.Windows.Forms.Label()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelHeader = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxFolder)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBoxPw)
        Me.GroupBox1.Controls.Add(Me.LabelPw)
        Me.GroupBox1.Controls.Add(Me.TextBoxUser)
        Me.GroupBox1.Controls.Add(Me.LabelUser)
        Me.GroupBox1.Controls.Add(Me.TextBoxHost)
        Me.GroupBox1.Controls.Add(Me.LabelHost)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TextBoxFolder
        '
        resources.ApplyResources(Me.TextBoxFolder, "TextBoxFolder")
        Me.TextBoxFolder.Name = "TextBoxFolder"
        Me.ToolTip1.SetToolTip(Me.TextBoxFolder, resources.GetString("TextBoxFolder.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TextBoxPw
        '
        resources.ApplyResources(Me.TextBoxPw, "TextBoxPw")
        Me.TextBoxPw.Name = "TextBoxPw"
        Me.ToolTip1.SetToolTip(Me.TextBoxPw, resources.GetString("TextBoxPw.ToolTip"))
        '
        'LabelPw
        '
        resources.ApplyResources(Me.LabelPw, "LabelPw")
        Me.LabelPw.Name = "LabelPw"
        '
        'TextBoxUser
        '
        resources.ApplyResources(Me.TextBoxUser, "TextBoxUser")
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.ToolTip1.SetToolTip(Me.TextBoxUser, resources.GetString("TextBoxUser.ToolTip"))
        '
        'LabelUser
        '
        resources.ApplyResources(Me.LabelUser, "LabelUser")
        Me.LabelUser.Name = "LabelUser"
        '
        'TextBoxHost
        '
        resources.ApplyResources(Me.TextBoxHost, "TextBoxHost")
        Me.TextBoxHost.Name = "TextBoxHost"
        Me.ToolTip1.SetToolTip(Me.TextBoxHost, resources.GetString("TextBoxHost.ToolTip"))
        '
        'LabelHost
        '
        resources.ApplyResources(Me.LabelHost, "LabelHost")
        Me.LabelHost.Name = "LabelHost"
        '
        'ButtonOk
        '
        resources.ApplyResources(Me.ButtonOk, "ButtonOk")
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelHeader
        '
        resources.ApplyResources(Me.LabelHeader, "LabelHeader")
        Me.LabelHeader.Name = "LabelHeader"
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FormFtpLogin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LabelHeader)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FormFtpLogin"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBoxPw As TextBox
    Friend WithEvents LabelPw As Label
    Friend WithEvents TextBoxUser As TextBox
    Friend WithEvents LabelUser As Label
    Friend WithEvents TextBoxHost As TextBox
    Friend WithEvents LabelHost As Label
    Friend WithEvents ButtonOk As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabelHeader As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TextBoxFolder As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
End Class
