<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigInputX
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CbXYSel = New System.Windows.Forms.ComboBox()
        Me.GbEndpoint = New System.Windows.Forms.GroupBox()
        Me.TbPort3 = New System.Windows.Forms.TextBox()
        Me.ConIp3 = New ConfigWin.ConIp()
        Me.CbEndpoint3 = New System.Windows.Forms.CheckBox()
        Me.TbPort2 = New System.Windows.Forms.TextBox()
        Me.ConIp2 = New ConfigWin.ConIp()
        Me.CbEndpoint2 = New System.Windows.Forms.CheckBox()
        Me.TbPort1 = New System.Windows.Forms.TextBox()
        Me.ConIp1 = New ConfigWin.ConIp()
        Me.CbEndpoint1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CbXAct = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GbEndpoint.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CbXYSel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(197, 49)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "输入输出关系"
        '
        'CbXYSel
        '
        Me.CbXYSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbXYSel.FormattingEnabled = True
        Me.CbXYSel.Items.AddRange(New Object() {"X不控制Y", "X置位Y", "X复位Y", "X长动Y(X取反Y)", "X点动Y(X=Y)"})
        Me.CbXYSel.Location = New System.Drawing.Point(6, 20)
        Me.CbXYSel.Name = "CbXYSel"
        Me.CbXYSel.Size = New System.Drawing.Size(182, 20)
        Me.CbXYSel.TabIndex = 0
        '
        'GbEndpoint
        '
        Me.GbEndpoint.Controls.Add(Me.TbPort3)
        Me.GbEndpoint.Controls.Add(Me.ConIp3)
        Me.GbEndpoint.Controls.Add(Me.CbEndpoint3)
        Me.GbEndpoint.Controls.Add(Me.TbPort2)
        Me.GbEndpoint.Controls.Add(Me.ConIp2)
        Me.GbEndpoint.Controls.Add(Me.CbEndpoint2)
        Me.GbEndpoint.Controls.Add(Me.TbPort1)
        Me.GbEndpoint.Controls.Add(Me.ConIp1)
        Me.GbEndpoint.Controls.Add(Me.CbEndpoint1)
        Me.GbEndpoint.Location = New System.Drawing.Point(8, 46)
        Me.GbEndpoint.Name = "GbEndpoint"
        Me.GbEndpoint.Size = New System.Drawing.Size(259, 108)
        Me.GbEndpoint.TabIndex = 5
        Me.GbEndpoint.TabStop = False
        Me.GbEndpoint.Text = "主动上传UDP端点配置"
        '
        'TbPort3
        '
        Me.TbPort3.Enabled = False
        Me.TbPort3.Location = New System.Drawing.Point(204, 82)
        Me.TbPort3.Name = "TbPort3"
        Me.TbPort3.Size = New System.Drawing.Size(47, 21)
        Me.TbPort3.TabIndex = 8
        Me.TbPort3.Text = "7000"
        Me.TbPort3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConIp3
        '
        Me.ConIp3.Enabled = False
        Me.ConIp3.IPString = "192.168.0.170"
        Me.ConIp3.Location = New System.Drawing.Point(66, 81)
        Me.ConIp3.Name = "ConIp3"
        Me.ConIp3.Size = New System.Drawing.Size(134, 23)
        Me.ConIp3.TabIndex = 7
        '
        'CbEndpoint3
        '
        Me.CbEndpoint3.AutoSize = True
        Me.CbEndpoint3.Location = New System.Drawing.Point(7, 84)
        Me.CbEndpoint3.Name = "CbEndpoint3"
        Me.CbEndpoint3.Size = New System.Drawing.Size(54, 16)
        Me.CbEndpoint3.TabIndex = 6
        Me.CbEndpoint3.Text = "端点3"
        Me.CbEndpoint3.UseVisualStyleBackColor = True
        '
        'TbPort2
        '
        Me.TbPort2.Enabled = False
        Me.TbPort2.Location = New System.Drawing.Point(204, 53)
        Me.TbPort2.Name = "TbPort2"
        Me.TbPort2.Size = New System.Drawing.Size(47, 21)
        Me.TbPort2.TabIndex = 5
        Me.TbPort2.Text = "6000"
        Me.TbPort2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConIp2
        '
        Me.ConIp2.Enabled = False
        Me.ConIp2.IPString = "192.168.0.170"
        Me.ConIp2.Location = New System.Drawing.Point(66, 52)
        Me.ConIp2.Name = "ConIp2"
        Me.ConIp2.Size = New System.Drawing.Size(134, 23)
        Me.ConIp2.TabIndex = 4
        '
        'CbEndpoint2
        '
        Me.CbEndpoint2.AutoSize = True
        Me.CbEndpoint2.Location = New System.Drawing.Point(7, 55)
        Me.CbEndpoint2.Name = "CbEndpoint2"
        Me.CbEndpoint2.Size = New System.Drawing.Size(54, 16)
        Me.CbEndpoint2.TabIndex = 3
        Me.CbEndpoint2.Text = "端点2"
        Me.CbEndpoint2.UseVisualStyleBackColor = True
        '
        'TbPort1
        '
        Me.TbPort1.Enabled = False
        Me.TbPort1.Location = New System.Drawing.Point(204, 21)
        Me.TbPort1.Name = "TbPort1"
        Me.TbPort1.Size = New System.Drawing.Size(47, 21)
        Me.TbPort1.TabIndex = 2
        Me.TbPort1.Text = "5000"
        Me.TbPort1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConIp1
        '
        Me.ConIp1.Enabled = False
        Me.ConIp1.IPString = "192.168.0.170"
        Me.ConIp1.Location = New System.Drawing.Point(66, 20)
        Me.ConIp1.Name = "ConIp1"
        Me.ConIp1.Size = New System.Drawing.Size(134, 23)
        Me.ConIp1.TabIndex = 1
        '
        'CbEndpoint1
        '
        Me.CbEndpoint1.AutoSize = True
        Me.CbEndpoint1.Location = New System.Drawing.Point(7, 23)
        Me.CbEndpoint1.Name = "CbEndpoint1"
        Me.CbEndpoint1.Size = New System.Drawing.Size(54, 16)
        Me.CbEndpoint1.TabIndex = 0
        Me.CbEndpoint1.Text = "端点1"
        Me.CbEndpoint1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CbXAct)
        Me.GroupBox2.Controls.Add(Me.GbEndpoint)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 67)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(275, 160)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "主动上传配置"
        '
        'CbXAct
        '
        Me.CbXAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbXAct.FormattingEnabled = True
        Me.CbXAct.Items.AddRange(New Object() {"下降沿(按下瞬间)", "上升沿(松开瞬间)", "变化(上升沿+下降沿)"})
        Me.CbXAct.Location = New System.Drawing.Point(104, 20)
        Me.CbXAct.Name = "CbXAct"
        Me.CbXAct.Size = New System.Drawing.Size(163, 20)
        Me.CbXAct.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "X点触发选择:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(215, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 27)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "写入"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(215, 45)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 27)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "读取"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ConfigInputX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 240)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigInputX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ConfigInputX(输入点配置)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GbEndpoint.ResumeLayout(False)
        Me.GbEndpoint.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CbXYSel As System.Windows.Forms.ComboBox
    Friend WithEvents GbEndpoint As System.Windows.Forms.GroupBox
    Friend WithEvents TbPort3 As System.Windows.Forms.TextBox
    Friend WithEvents ConIp3 As ConfigWin.ConIp
    Friend WithEvents CbEndpoint3 As System.Windows.Forms.CheckBox
    Friend WithEvents TbPort2 As System.Windows.Forms.TextBox
    Friend WithEvents ConIp2 As ConfigWin.ConIp
    Friend WithEvents CbEndpoint2 As System.Windows.Forms.CheckBox
    Friend WithEvents TbPort1 As System.Windows.Forms.TextBox
    Friend WithEvents ConIp1 As ConfigWin.ConIp
    Friend WithEvents CbEndpoint1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CbXAct As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
