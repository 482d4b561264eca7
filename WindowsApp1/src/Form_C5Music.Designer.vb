<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C5Music
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_File = New System.Windows.Forms.Label()
        Me.TextBox_File = New System.Windows.Forms.TextBox()
        Me.Label_State = New System.Windows.Forms.Label()
        Me.TextBox_State = New System.Windows.Forms.TextBox()
        Me.Label_Volume = New System.Windows.Forms.Label()
        Me.TextBox_Volume = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(270, 130)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_File)
        Me.GroupBox1.Controls.Add(Me.TextBox_File)
        Me.GroupBox1.Controls.Add(Me.Label_State)
        Me.GroupBox1.Controls.Add(Me.TextBox_State)
        Me.GroupBox1.Controls.Add(Me.Label_Volume)
        Me.GroupBox1.Controls.Add(Me.TextBox_Volume)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 115)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "音乐状态"
        '
        'Label_File
        '
        Me.Label_File.AutoSize = True
        Me.Label_File.Location = New System.Drawing.Point(15, 28)
        Me.Label_File.Name = "Label_File"
        Me.Label_File.Text = "音频文件序号"
        '
        'TextBox_File
        '
        Me.TextBox_File.Location = New System.Drawing.Point(110, 24)
        Me.TextBox_File.Name = "TextBox_File"
        Me.TextBox_File.ReadOnly = True
        Me.TextBox_File.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_File.TabIndex = 0
        '
        'Label_State
        '
        Me.Label_State.AutoSize = True
        Me.Label_State.Location = New System.Drawing.Point(15, 58)
        Me.Label_State.Name = "Label_State"
        Me.Label_State.Text = "播放状态"
        '
        'TextBox_State
        '
        Me.TextBox_State.Location = New System.Drawing.Point(110, 54)
        Me.TextBox_State.Name = "TextBox_State"
        Me.TextBox_State.ReadOnly = True
        Me.TextBox_State.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_State.TabIndex = 1
        '
        'Label_Volume
        '
        Me.Label_Volume.AutoSize = True
        Me.Label_Volume.Location = New System.Drawing.Point(15, 88)
        Me.Label_Volume.Name = "Label_Volume"
        Me.Label_Volume.Text = "音量"
        '
        'TextBox_Volume
        '
        Me.TextBox_Volume.Location = New System.Drawing.Point(110, 84)
        Me.TextBox_Volume.Name = "TextBox_Volume"
        Me.TextBox_Volume.ReadOnly = True
        Me.TextBox_Volume.Size = New System.Drawing.Size(120, 21)
        Me.TextBox_Volume.TabIndex = 2
        '
        'Form_C5Music
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 154)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form_C5Music"
        Me.Text = "Device_C5Music"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_File As System.Windows.Forms.Label
    Friend WithEvents TextBox_File As System.Windows.Forms.TextBox
    Friend WithEvents Label_State As System.Windows.Forms.Label
    Friend WithEvents TextBox_State As System.Windows.Forms.TextBox
    Friend WithEvents Label_Volume As System.Windows.Forms.Label
    Friend WithEvents TextBox_Volume As System.Windows.Forms.TextBox
End Class
