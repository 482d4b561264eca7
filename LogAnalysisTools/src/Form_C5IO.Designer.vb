<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_C5IO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_C5IO))
        Me.Relay1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Relay20 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay10 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay19 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay9 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay18 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay8 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay17 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay7 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay16 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay6 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay15 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay5 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay14 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay4 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay13 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay12 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay11 = New System.Windows.Forms.TextBox()
        Me.TextBox_Relay1 = New System.Windows.Forms.TextBox()
        Me.Relay20 = New System.Windows.Forms.Button()
        Me.Relay19 = New System.Windows.Forms.Button()
        Me.Relay18 = New System.Windows.Forms.Button()
        Me.Relay17 = New System.Windows.Forms.Button()
        Me.Relay16 = New System.Windows.Forms.Button()
        Me.Relay15 = New System.Windows.Forms.Button()
        Me.Relay14 = New System.Windows.Forms.Button()
        Me.Relay13 = New System.Windows.Forms.Button()
        Me.Relay12 = New System.Windows.Forms.Button()
        Me.Relay11 = New System.Windows.Forms.Button()
        Me.Relay10 = New System.Windows.Forms.Button()
        Me.Relay9 = New System.Windows.Forms.Button()
        Me.Relay8 = New System.Windows.Forms.Button()
        Me.Relay7 = New System.Windows.Forms.Button()
        Me.Relay6 = New System.Windows.Forms.Button()
        Me.Relay5 = New System.Windows.Forms.Button()
        Me.Relay4 = New System.Windows.Forms.Button()
        Me.Relay3 = New System.Windows.Forms.Button()
        Me.Relay2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DO6 = New System.Windows.Forms.Button()
        Me.DO5 = New System.Windows.Forms.Button()
        Me.DO4 = New System.Windows.Forms.Button()
        Me.DO3 = New System.Windows.Forms.Button()
        Me.DO2 = New System.Windows.Forms.Button()
        Me.DO1 = New System.Windows.Forms.Button()
        Me.TextBox_DO6 = New System.Windows.Forms.TextBox()
        Me.TextBox_DO1 = New System.Windows.Forms.TextBox()
        Me.TextBox_DO2 = New System.Windows.Forms.TextBox()
        Me.TextBox_DO3 = New System.Windows.Forms.TextBox()
        Me.TextBox_DO5 = New System.Windows.Forms.TextBox()
        Me.TextBox_DO4 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DI7 = New System.Windows.Forms.Button()
        Me.DI6 = New System.Windows.Forms.Button()
        Me.DI5 = New System.Windows.Forms.Button()
        Me.DI4 = New System.Windows.Forms.Button()
        Me.DI3 = New System.Windows.Forms.Button()
        Me.DI2 = New System.Windows.Forms.Button()
        Me.TextBox_DI7 = New System.Windows.Forms.TextBox()
        Me.DI1 = New System.Windows.Forms.Button()
        Me.TextBox_DI6 = New System.Windows.Forms.TextBox()
        Me.TextBox_DI1 = New System.Windows.Forms.TextBox()
        Me.TextBox_DI2 = New System.Windows.Forms.TextBox()
        Me.TextBox_DI5 = New System.Windows.Forms.TextBox()
        Me.TextBox_DI3 = New System.Windows.Forms.TextBox()
        Me.TextBox_DI4 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Relay1
        '
        Me.Relay1.Location = New System.Drawing.Point(27, 51)
        Me.Relay1.Name = "Relay1"
        Me.Relay1.Size = New System.Drawing.Size(44, 33)
        Me.Relay1.TabIndex = 0
        Me.Relay1.Text = "01"
        Me.Relay1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay20)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay10)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay19)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay9)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay18)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay8)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay17)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay7)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay16)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay6)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay15)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay5)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay14)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay4)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay13)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay3)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay12)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay2)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay11)
        Me.GroupBox1.Controls.Add(Me.TextBox_Relay1)
        Me.GroupBox1.Controls.Add(Me.Relay20)
        Me.GroupBox1.Controls.Add(Me.Relay19)
        Me.GroupBox1.Controls.Add(Me.Relay18)
        Me.GroupBox1.Controls.Add(Me.Relay17)
        Me.GroupBox1.Controls.Add(Me.Relay16)
        Me.GroupBox1.Controls.Add(Me.Relay15)
        Me.GroupBox1.Controls.Add(Me.Relay14)
        Me.GroupBox1.Controls.Add(Me.Relay13)
        Me.GroupBox1.Controls.Add(Me.Relay12)
        Me.GroupBox1.Controls.Add(Me.Relay11)
        Me.GroupBox1.Controls.Add(Me.Relay10)
        Me.GroupBox1.Controls.Add(Me.Relay9)
        Me.GroupBox1.Controls.Add(Me.Relay8)
        Me.GroupBox1.Controls.Add(Me.Relay7)
        Me.GroupBox1.Controls.Add(Me.Relay6)
        Me.GroupBox1.Controls.Add(Me.Relay5)
        Me.GroupBox1.Controls.Add(Me.Relay4)
        Me.GroupBox1.Controls.Add(Me.Relay3)
        Me.GroupBox1.Controls.Add(Me.Relay2)
        Me.GroupBox1.Controls.Add(Me.Relay1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 174)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "继电器状态"
        '
        'TextBox_Relay20
        '
        Me.TextBox_Relay20.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay20.Location = New System.Drawing.Point(674, 102)
        Me.TextBox_Relay20.Name = "TextBox_Relay20"
        Me.TextBox_Relay20.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay20.TabIndex = 19
        Me.TextBox_Relay20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay10
        '
        Me.TextBox_Relay10.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay10.Location = New System.Drawing.Point(674, 24)
        Me.TextBox_Relay10.Name = "TextBox_Relay10"
        Me.TextBox_Relay10.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay10.TabIndex = 19
        Me.TextBox_Relay10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay19
        '
        Me.TextBox_Relay19.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay19.Location = New System.Drawing.Point(601, 102)
        Me.TextBox_Relay19.Name = "TextBox_Relay19"
        Me.TextBox_Relay19.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay19.TabIndex = 19
        Me.TextBox_Relay19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay9
        '
        Me.TextBox_Relay9.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay9.Location = New System.Drawing.Point(601, 24)
        Me.TextBox_Relay9.Name = "TextBox_Relay9"
        Me.TextBox_Relay9.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay9.TabIndex = 19
        Me.TextBox_Relay9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay18
        '
        Me.TextBox_Relay18.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay18.Location = New System.Drawing.Point(528, 102)
        Me.TextBox_Relay18.Name = "TextBox_Relay18"
        Me.TextBox_Relay18.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay18.TabIndex = 19
        Me.TextBox_Relay18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay8
        '
        Me.TextBox_Relay8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay8.Location = New System.Drawing.Point(528, 24)
        Me.TextBox_Relay8.Name = "TextBox_Relay8"
        Me.TextBox_Relay8.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay8.TabIndex = 19
        Me.TextBox_Relay8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay17
        '
        Me.TextBox_Relay17.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay17.Location = New System.Drawing.Point(455, 102)
        Me.TextBox_Relay17.Name = "TextBox_Relay17"
        Me.TextBox_Relay17.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay17.TabIndex = 19
        Me.TextBox_Relay17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay7
        '
        Me.TextBox_Relay7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay7.Location = New System.Drawing.Point(455, 24)
        Me.TextBox_Relay7.Name = "TextBox_Relay7"
        Me.TextBox_Relay7.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay7.TabIndex = 19
        Me.TextBox_Relay7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay16
        '
        Me.TextBox_Relay16.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay16.Location = New System.Drawing.Point(382, 102)
        Me.TextBox_Relay16.Name = "TextBox_Relay16"
        Me.TextBox_Relay16.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay16.TabIndex = 19
        Me.TextBox_Relay16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay6
        '
        Me.TextBox_Relay6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay6.Location = New System.Drawing.Point(382, 24)
        Me.TextBox_Relay6.Name = "TextBox_Relay6"
        Me.TextBox_Relay6.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay6.TabIndex = 19
        Me.TextBox_Relay6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay15
        '
        Me.TextBox_Relay15.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay15.Location = New System.Drawing.Point(309, 102)
        Me.TextBox_Relay15.Name = "TextBox_Relay15"
        Me.TextBox_Relay15.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay15.TabIndex = 19
        Me.TextBox_Relay15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay5
        '
        Me.TextBox_Relay5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay5.Location = New System.Drawing.Point(309, 24)
        Me.TextBox_Relay5.Name = "TextBox_Relay5"
        Me.TextBox_Relay5.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay5.TabIndex = 19
        Me.TextBox_Relay5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay14
        '
        Me.TextBox_Relay14.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay14.Location = New System.Drawing.Point(236, 102)
        Me.TextBox_Relay14.Name = "TextBox_Relay14"
        Me.TextBox_Relay14.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay14.TabIndex = 19
        Me.TextBox_Relay14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay4
        '
        Me.TextBox_Relay4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay4.Location = New System.Drawing.Point(236, 24)
        Me.TextBox_Relay4.Name = "TextBox_Relay4"
        Me.TextBox_Relay4.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay4.TabIndex = 19
        Me.TextBox_Relay4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay13
        '
        Me.TextBox_Relay13.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay13.Location = New System.Drawing.Point(163, 102)
        Me.TextBox_Relay13.Name = "TextBox_Relay13"
        Me.TextBox_Relay13.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay13.TabIndex = 19
        Me.TextBox_Relay13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay3
        '
        Me.TextBox_Relay3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay3.Location = New System.Drawing.Point(163, 24)
        Me.TextBox_Relay3.Name = "TextBox_Relay3"
        Me.TextBox_Relay3.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay3.TabIndex = 19
        Me.TextBox_Relay3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay12
        '
        Me.TextBox_Relay12.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay12.Location = New System.Drawing.Point(90, 102)
        Me.TextBox_Relay12.Name = "TextBox_Relay12"
        Me.TextBox_Relay12.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay12.TabIndex = 19
        Me.TextBox_Relay12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay2
        '
        Me.TextBox_Relay2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay2.Location = New System.Drawing.Point(90, 24)
        Me.TextBox_Relay2.Name = "TextBox_Relay2"
        Me.TextBox_Relay2.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay2.TabIndex = 19
        Me.TextBox_Relay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay11
        '
        Me.TextBox_Relay11.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay11.Location = New System.Drawing.Point(17, 102)
        Me.TextBox_Relay11.Name = "TextBox_Relay11"
        Me.TextBox_Relay11.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay11.TabIndex = 19
        Me.TextBox_Relay11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Relay1
        '
        Me.TextBox_Relay1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Relay1.Location = New System.Drawing.Point(17, 24)
        Me.TextBox_Relay1.Name = "TextBox_Relay1"
        Me.TextBox_Relay1.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_Relay1.TabIndex = 19
        Me.TextBox_Relay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Relay20
        '
        Me.Relay20.Location = New System.Drawing.Point(684, 129)
        Me.Relay20.Name = "Relay20"
        Me.Relay20.Size = New System.Drawing.Size(44, 33)
        Me.Relay20.TabIndex = 18
        Me.Relay20.Text = "20"
        Me.Relay20.UseVisualStyleBackColor = True
        '
        'Relay19
        '
        Me.Relay19.Location = New System.Drawing.Point(611, 129)
        Me.Relay19.Name = "Relay19"
        Me.Relay19.Size = New System.Drawing.Size(44, 33)
        Me.Relay19.TabIndex = 17
        Me.Relay19.Text = "19"
        Me.Relay19.UseVisualStyleBackColor = True
        '
        'Relay18
        '
        Me.Relay18.Location = New System.Drawing.Point(538, 129)
        Me.Relay18.Name = "Relay18"
        Me.Relay18.Size = New System.Drawing.Size(44, 33)
        Me.Relay18.TabIndex = 16
        Me.Relay18.Text = "18"
        Me.Relay18.UseVisualStyleBackColor = True
        '
        'Relay17
        '
        Me.Relay17.Location = New System.Drawing.Point(465, 129)
        Me.Relay17.Name = "Relay17"
        Me.Relay17.Size = New System.Drawing.Size(44, 33)
        Me.Relay17.TabIndex = 15
        Me.Relay17.Text = "17"
        Me.Relay17.UseVisualStyleBackColor = True
        '
        'Relay16
        '
        Me.Relay16.Location = New System.Drawing.Point(392, 129)
        Me.Relay16.Name = "Relay16"
        Me.Relay16.Size = New System.Drawing.Size(44, 33)
        Me.Relay16.TabIndex = 14
        Me.Relay16.Text = "16"
        Me.Relay16.UseVisualStyleBackColor = True
        '
        'Relay15
        '
        Me.Relay15.Location = New System.Drawing.Point(319, 129)
        Me.Relay15.Name = "Relay15"
        Me.Relay15.Size = New System.Drawing.Size(44, 33)
        Me.Relay15.TabIndex = 13
        Me.Relay15.Text = "15"
        Me.Relay15.UseVisualStyleBackColor = True
        '
        'Relay14
        '
        Me.Relay14.Location = New System.Drawing.Point(246, 129)
        Me.Relay14.Name = "Relay14"
        Me.Relay14.Size = New System.Drawing.Size(44, 33)
        Me.Relay14.TabIndex = 12
        Me.Relay14.Text = "14"
        Me.Relay14.UseVisualStyleBackColor = True
        '
        'Relay13
        '
        Me.Relay13.Location = New System.Drawing.Point(172, 129)
        Me.Relay13.Name = "Relay13"
        Me.Relay13.Size = New System.Drawing.Size(44, 33)
        Me.Relay13.TabIndex = 11
        Me.Relay13.Text = "13"
        Me.Relay13.UseVisualStyleBackColor = True
        '
        'Relay12
        '
        Me.Relay12.Location = New System.Drawing.Point(100, 129)
        Me.Relay12.Name = "Relay12"
        Me.Relay12.Size = New System.Drawing.Size(44, 33)
        Me.Relay12.TabIndex = 10
        Me.Relay12.Text = "12"
        Me.Relay12.UseVisualStyleBackColor = True
        '
        'Relay11
        '
        Me.Relay11.Location = New System.Drawing.Point(27, 129)
        Me.Relay11.Name = "Relay11"
        Me.Relay11.Size = New System.Drawing.Size(44, 33)
        Me.Relay11.TabIndex = 9
        Me.Relay11.Text = "11"
        Me.Relay11.UseVisualStyleBackColor = True
        '
        'Relay10
        '
        Me.Relay10.Location = New System.Drawing.Point(684, 51)
        Me.Relay10.Name = "Relay10"
        Me.Relay10.Size = New System.Drawing.Size(44, 33)
        Me.Relay10.TabIndex = 8
        Me.Relay10.Text = "10"
        Me.Relay10.UseVisualStyleBackColor = True
        '
        'Relay9
        '
        Me.Relay9.Location = New System.Drawing.Point(611, 51)
        Me.Relay9.Name = "Relay9"
        Me.Relay9.Size = New System.Drawing.Size(44, 33)
        Me.Relay9.TabIndex = 7
        Me.Relay9.Text = "09"
        Me.Relay9.UseVisualStyleBackColor = True
        '
        'Relay8
        '
        Me.Relay8.Location = New System.Drawing.Point(538, 51)
        Me.Relay8.Name = "Relay8"
        Me.Relay8.Size = New System.Drawing.Size(44, 33)
        Me.Relay8.TabIndex = 6
        Me.Relay8.Text = "08"
        Me.Relay8.UseVisualStyleBackColor = True
        '
        'Relay7
        '
        Me.Relay7.Location = New System.Drawing.Point(465, 51)
        Me.Relay7.Name = "Relay7"
        Me.Relay7.Size = New System.Drawing.Size(44, 33)
        Me.Relay7.TabIndex = 5
        Me.Relay7.Text = "07"
        Me.Relay7.UseVisualStyleBackColor = True
        '
        'Relay6
        '
        Me.Relay6.Location = New System.Drawing.Point(392, 51)
        Me.Relay6.Name = "Relay6"
        Me.Relay6.Size = New System.Drawing.Size(44, 33)
        Me.Relay6.TabIndex = 4
        Me.Relay6.Text = "06"
        Me.Relay6.UseVisualStyleBackColor = True
        '
        'Relay5
        '
        Me.Relay5.Location = New System.Drawing.Point(319, 51)
        Me.Relay5.Name = "Relay5"
        Me.Relay5.Size = New System.Drawing.Size(44, 33)
        Me.Relay5.TabIndex = 2
        Me.Relay5.Text = "05"
        Me.Relay5.UseVisualStyleBackColor = True
        '
        'Relay4
        '
        Me.Relay4.Location = New System.Drawing.Point(246, 51)
        Me.Relay4.Name = "Relay4"
        Me.Relay4.Size = New System.Drawing.Size(44, 33)
        Me.Relay4.TabIndex = 3
        Me.Relay4.Text = "04"
        Me.Relay4.UseVisualStyleBackColor = True
        '
        'Relay3
        '
        Me.Relay3.Location = New System.Drawing.Point(173, 51)
        Me.Relay3.Name = "Relay3"
        Me.Relay3.Size = New System.Drawing.Size(44, 33)
        Me.Relay3.TabIndex = 2
        Me.Relay3.Text = "03"
        Me.Relay3.UseVisualStyleBackColor = True
        '
        'Relay2
        '
        Me.Relay2.Location = New System.Drawing.Point(100, 51)
        Me.Relay2.Name = "Relay2"
        Me.Relay2.Size = New System.Drawing.Size(44, 33)
        Me.Relay2.TabIndex = 1
        Me.Relay2.Text = "02"
        Me.Relay2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DO6)
        Me.GroupBox2.Controls.Add(Me.DO5)
        Me.GroupBox2.Controls.Add(Me.DO4)
        Me.GroupBox2.Controls.Add(Me.DO3)
        Me.GroupBox2.Controls.Add(Me.DO2)
        Me.GroupBox2.Controls.Add(Me.DO1)
        Me.GroupBox2.Controls.Add(Me.TextBox_DO6)
        Me.GroupBox2.Controls.Add(Me.TextBox_DO1)
        Me.GroupBox2.Controls.Add(Me.TextBox_DO2)
        Me.GroupBox2.Controls.Add(Me.TextBox_DO3)
        Me.GroupBox2.Controls.Add(Me.TextBox_DO5)
        Me.GroupBox2.Controls.Add(Me.TextBox_DO4)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 183)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(550, 90)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DO状态"
        '
        'DO6
        '
        Me.DO6.Location = New System.Drawing.Point(392, 46)
        Me.DO6.Name = "DO6"
        Me.DO6.Size = New System.Drawing.Size(44, 33)
        Me.DO6.TabIndex = 6
        Me.DO6.Text = "06"
        Me.DO6.UseVisualStyleBackColor = True
        '
        'DO5
        '
        Me.DO5.Location = New System.Drawing.Point(319, 46)
        Me.DO5.Name = "DO5"
        Me.DO5.Size = New System.Drawing.Size(44, 33)
        Me.DO5.TabIndex = 5
        Me.DO5.Text = "05"
        Me.DO5.UseVisualStyleBackColor = True
        '
        'DO4
        '
        Me.DO4.Location = New System.Drawing.Point(246, 46)
        Me.DO4.Name = "DO4"
        Me.DO4.Size = New System.Drawing.Size(44, 33)
        Me.DO4.TabIndex = 4
        Me.DO4.Text = "04"
        Me.DO4.UseVisualStyleBackColor = True
        '
        'DO3
        '
        Me.DO3.Location = New System.Drawing.Point(173, 46)
        Me.DO3.Name = "DO3"
        Me.DO3.Size = New System.Drawing.Size(44, 33)
        Me.DO3.TabIndex = 3
        Me.DO3.Text = "03"
        Me.DO3.UseVisualStyleBackColor = True
        '
        'DO2
        '
        Me.DO2.Location = New System.Drawing.Point(100, 46)
        Me.DO2.Name = "DO2"
        Me.DO2.Size = New System.Drawing.Size(44, 33)
        Me.DO2.TabIndex = 2
        Me.DO2.Text = "02"
        Me.DO2.UseVisualStyleBackColor = True
        '
        'DO1
        '
        Me.DO1.Location = New System.Drawing.Point(27, 46)
        Me.DO1.Name = "DO1"
        Me.DO1.Size = New System.Drawing.Size(44, 33)
        Me.DO1.TabIndex = 1
        Me.DO1.Text = "01"
        Me.DO1.UseVisualStyleBackColor = True
        '
        'TextBox_DO6
        '
        Me.TextBox_DO6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DO6.Location = New System.Drawing.Point(382, 19)
        Me.TextBox_DO6.Name = "TextBox_DO6"
        Me.TextBox_DO6.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DO6.TabIndex = 19
        Me.TextBox_DO6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DO1
        '
        Me.TextBox_DO1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DO1.Location = New System.Drawing.Point(17, 19)
        Me.TextBox_DO1.Name = "TextBox_DO1"
        Me.TextBox_DO1.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DO1.TabIndex = 19
        Me.TextBox_DO1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DO2
        '
        Me.TextBox_DO2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DO2.Location = New System.Drawing.Point(90, 19)
        Me.TextBox_DO2.Name = "TextBox_DO2"
        Me.TextBox_DO2.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DO2.TabIndex = 19
        Me.TextBox_DO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DO3
        '
        Me.TextBox_DO3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DO3.Location = New System.Drawing.Point(163, 19)
        Me.TextBox_DO3.Name = "TextBox_DO3"
        Me.TextBox_DO3.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DO3.TabIndex = 19
        Me.TextBox_DO3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DO5
        '
        Me.TextBox_DO5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DO5.Location = New System.Drawing.Point(309, 19)
        Me.TextBox_DO5.Name = "TextBox_DO5"
        Me.TextBox_DO5.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DO5.TabIndex = 19
        Me.TextBox_DO5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DO4
        '
        Me.TextBox_DO4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DO4.Location = New System.Drawing.Point(236, 19)
        Me.TextBox_DO4.Name = "TextBox_DO4"
        Me.TextBox_DO4.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DO4.TabIndex = 19
        Me.TextBox_DO4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DI7)
        Me.GroupBox3.Controls.Add(Me.DI6)
        Me.GroupBox3.Controls.Add(Me.DI5)
        Me.GroupBox3.Controls.Add(Me.DI4)
        Me.GroupBox3.Controls.Add(Me.DI3)
        Me.GroupBox3.Controls.Add(Me.DI2)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI7)
        Me.GroupBox3.Controls.Add(Me.DI1)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI6)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI1)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI2)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI5)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI3)
        Me.GroupBox3.Controls.Add(Me.TextBox_DI4)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 279)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(550, 90)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DI状态"
        '
        'DI7
        '
        Me.DI7.Location = New System.Drawing.Point(465, 48)
        Me.DI7.Name = "DI7"
        Me.DI7.Size = New System.Drawing.Size(44, 33)
        Me.DI7.TabIndex = 14
        Me.DI7.Text = "07"
        Me.DI7.UseVisualStyleBackColor = True
        '
        'DI6
        '
        Me.DI6.Location = New System.Drawing.Point(392, 48)
        Me.DI6.Name = "DI6"
        Me.DI6.Size = New System.Drawing.Size(44, 33)
        Me.DI6.TabIndex = 12
        Me.DI6.Text = "06"
        Me.DI6.UseVisualStyleBackColor = True
        '
        'DI5
        '
        Me.DI5.Location = New System.Drawing.Point(319, 48)
        Me.DI5.Name = "DI5"
        Me.DI5.Size = New System.Drawing.Size(44, 33)
        Me.DI5.TabIndex = 10
        Me.DI5.Text = "05"
        Me.DI5.UseVisualStyleBackColor = True
        '
        'DI4
        '
        Me.DI4.Location = New System.Drawing.Point(246, 48)
        Me.DI4.Name = "DI4"
        Me.DI4.Size = New System.Drawing.Size(44, 33)
        Me.DI4.TabIndex = 8
        Me.DI4.Text = "04"
        Me.DI4.UseVisualStyleBackColor = True
        '
        'DI3
        '
        Me.DI3.Location = New System.Drawing.Point(173, 48)
        Me.DI3.Name = "DI3"
        Me.DI3.Size = New System.Drawing.Size(44, 33)
        Me.DI3.TabIndex = 6
        Me.DI3.Text = "03"
        Me.DI3.UseVisualStyleBackColor = True
        '
        'DI2
        '
        Me.DI2.Location = New System.Drawing.Point(100, 48)
        Me.DI2.Name = "DI2"
        Me.DI2.Size = New System.Drawing.Size(44, 33)
        Me.DI2.TabIndex = 4
        Me.DI2.Text = "02"
        Me.DI2.UseVisualStyleBackColor = True
        '
        'TextBox_DI7
        '
        Me.TextBox_DI7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI7.Location = New System.Drawing.Point(455, 21)
        Me.TextBox_DI7.Name = "TextBox_DI7"
        Me.TextBox_DI7.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI7.TabIndex = 19
        Me.TextBox_DI7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DI1
        '
        Me.DI1.Location = New System.Drawing.Point(27, 48)
        Me.DI1.Name = "DI1"
        Me.DI1.Size = New System.Drawing.Size(44, 33)
        Me.DI1.TabIndex = 2
        Me.DI1.Text = "01"
        Me.DI1.UseVisualStyleBackColor = True
        '
        'TextBox_DI6
        '
        Me.TextBox_DI6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI6.Location = New System.Drawing.Point(382, 21)
        Me.TextBox_DI6.Name = "TextBox_DI6"
        Me.TextBox_DI6.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI6.TabIndex = 19
        Me.TextBox_DI6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DI1
        '
        Me.TextBox_DI1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI1.Location = New System.Drawing.Point(17, 21)
        Me.TextBox_DI1.Name = "TextBox_DI1"
        Me.TextBox_DI1.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI1.TabIndex = 19
        Me.TextBox_DI1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DI2
        '
        Me.TextBox_DI2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI2.Location = New System.Drawing.Point(90, 21)
        Me.TextBox_DI2.Name = "TextBox_DI2"
        Me.TextBox_DI2.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI2.TabIndex = 19
        Me.TextBox_DI2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DI5
        '
        Me.TextBox_DI5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI5.Location = New System.Drawing.Point(309, 21)
        Me.TextBox_DI5.Name = "TextBox_DI5"
        Me.TextBox_DI5.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI5.TabIndex = 19
        Me.TextBox_DI5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DI3
        '
        Me.TextBox_DI3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI3.Location = New System.Drawing.Point(163, 21)
        Me.TextBox_DI3.Name = "TextBox_DI3"
        Me.TextBox_DI3.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI3.TabIndex = 19
        Me.TextBox_DI3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_DI4
        '
        Me.TextBox_DI4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_DI4.Location = New System.Drawing.Point(236, 21)
        Me.TextBox_DI4.Name = "TextBox_DI4"
        Me.TextBox_DI4.Size = New System.Drawing.Size(67, 21)
        Me.TextBox_DI4.TabIndex = 19
        Me.TextBox_DI4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(886, 398)
        Me.Panel1.TabIndex = 4
        '
        'Form_C5IO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(945, 505)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_C5IO"
        Me.Text = "Device_C5IO"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Relay1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Relay5 As System.Windows.Forms.Button
    Friend WithEvents Relay4 As System.Windows.Forms.Button
    Friend WithEvents Relay3 As System.Windows.Forms.Button
    Friend WithEvents Relay2 As System.Windows.Forms.Button
    Friend WithEvents Relay20 As System.Windows.Forms.Button
    Friend WithEvents Relay19 As System.Windows.Forms.Button
    Friend WithEvents Relay18 As System.Windows.Forms.Button
    Friend WithEvents Relay17 As System.Windows.Forms.Button
    Friend WithEvents Relay16 As System.Windows.Forms.Button
    Friend WithEvents Relay15 As System.Windows.Forms.Button
    Friend WithEvents Relay14 As System.Windows.Forms.Button
    Friend WithEvents Relay13 As System.Windows.Forms.Button
    Friend WithEvents Relay12 As System.Windows.Forms.Button
    Friend WithEvents Relay11 As System.Windows.Forms.Button
    Friend WithEvents Relay10 As System.Windows.Forms.Button
    Friend WithEvents Relay9 As System.Windows.Forms.Button
    Friend WithEvents Relay8 As System.Windows.Forms.Button
    Friend WithEvents Relay7 As System.Windows.Forms.Button
    Friend WithEvents Relay6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DO6 As System.Windows.Forms.Button
    Friend WithEvents DO5 As System.Windows.Forms.Button
    Friend WithEvents DO4 As System.Windows.Forms.Button
    Friend WithEvents DO3 As System.Windows.Forms.Button
    Friend WithEvents DO2 As System.Windows.Forms.Button
    Friend WithEvents DO1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DI7 As System.Windows.Forms.Button
    Friend WithEvents DI6 As System.Windows.Forms.Button
    Friend WithEvents DI5 As System.Windows.Forms.Button
    Friend WithEvents DI4 As System.Windows.Forms.Button
    Friend WithEvents DI3 As System.Windows.Forms.Button
    Friend WithEvents DI2 As System.Windows.Forms.Button
    Friend WithEvents DI1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Relay1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Relay11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DO6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DO1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DO2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DO3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DO5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DO4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DI4 As System.Windows.Forms.TextBox
End Class
