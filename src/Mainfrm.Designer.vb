<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mainfrm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combox1 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.Btn10 = New System.Windows.Forms.Button()
        Me.Btn11 = New System.Windows.Forms.Button()
        Me.Btn12 = New System.Windows.Forms.Button()
        Me.Btn13 = New System.Windows.Forms.Button()
        Me.Btn14 = New System.Windows.Forms.Button()
        Me.Btn15 = New System.Windows.Forms.Button()
        Me.Btn16 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer16 = New System.Windows.Forms.Timer(Me.components)
        Me.Comm1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "语言(Language):"
        '
        'Combox1
        '
        Me.Combox1.Location = New System.Drawing.Point(135, 15)
        Me.Combox1.Name = "Combox1"
        Me.Combox1.Size = New System.Drawing.Size(100, 20)
        Me.Combox1.Items.AddRange(New Object() {"Chinese", "English"})
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(250, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Text = "     选择设备:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(365, 15)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(100, 20)
        Me.ComboBox1.DisplayMember = "ID"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(490, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 26)
        Me.Button1.Text = "设置"
        Me.Button1.BackColor = System.Drawing.Color.Black
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.Text = " 地址"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(75, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(140, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 20)
        Me.Label12.Text = "状态"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(195, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(250, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.Text = "数据个数"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(325, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 20)
        Me.Label13.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(380, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.Text = "时间(s)"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(445, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 20)
        Me.Label11.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.Text = "　通道状态显示"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(20, 120)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 30)
        Me.Button2.Text = "通道1"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(110, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 30)
        Me.Button3.Text = "通道2"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(200, 120)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 30)
        Me.Button4.Text = "通道3"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(290, 120)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 30)
        Me.Button5.Text = "通道4"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(380, 120)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 30)
        Me.Button6.Text = "通道5"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(470, 120)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 30)
        Me.Button7.Text = "通道6"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(560, 120)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 30)
        Me.Button8.Text = "通道7"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(650, 120)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 30)
        Me.Button9.Text = "通道8"
        '
        'Btn1
        '
        Me.Btn1.Location = New System.Drawing.Point(20, 155)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(80, 30)
        Me.Btn1.Text = "开"
        Me.Btn1.BackColor = System.Drawing.Color.Black
        Me.Btn1.ForeColor = System.Drawing.Color.White
        Me.Btn1.UseVisualStyleBackColor = False
        '
        'Btn2
        '
        Me.Btn2.Location = New System.Drawing.Point(110, 155)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(80, 30)
        Me.Btn2.Text = "开"
        Me.Btn2.BackColor = System.Drawing.Color.Black
        Me.Btn2.ForeColor = System.Drawing.Color.White
        Me.Btn2.UseVisualStyleBackColor = False
        '
        'Btn3
        '
        Me.Btn3.Location = New System.Drawing.Point(200, 155)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(80, 30)
        Me.Btn3.Text = "开"
        Me.Btn3.BackColor = System.Drawing.Color.Black
        Me.Btn3.ForeColor = System.Drawing.Color.White
        Me.Btn3.UseVisualStyleBackColor = False
        '
        'Btn4
        '
        Me.Btn4.Location = New System.Drawing.Point(290, 155)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(80, 30)
        Me.Btn4.Text = "开"
        Me.Btn4.BackColor = System.Drawing.Color.Black
        Me.Btn4.ForeColor = System.Drawing.Color.White
        Me.Btn4.UseVisualStyleBackColor = False
        '
        'Btn5
        '
        Me.Btn5.Location = New System.Drawing.Point(380, 155)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(80, 30)
        Me.Btn5.Text = "开"
        Me.Btn5.BackColor = System.Drawing.Color.Black
        Me.Btn5.ForeColor = System.Drawing.Color.White
        Me.Btn5.UseVisualStyleBackColor = False
        '
        'Btn6
        '
        Me.Btn6.Location = New System.Drawing.Point(470, 155)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(80, 30)
        Me.Btn6.Text = "开"
        Me.Btn6.BackColor = System.Drawing.Color.Black
        Me.Btn6.ForeColor = System.Drawing.Color.White
        Me.Btn6.UseVisualStyleBackColor = False
        '
        'Btn7
        '
        Me.Btn7.Location = New System.Drawing.Point(560, 155)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(80, 30)
        Me.Btn7.Text = "开"
        Me.Btn7.BackColor = System.Drawing.Color.Black
        Me.Btn7.ForeColor = System.Drawing.Color.White
        Me.Btn7.UseVisualStyleBackColor = False
        '
        'Btn8
        '
        Me.Btn8.Location = New System.Drawing.Point(650, 155)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(80, 30)
        Me.Btn8.Text = "开"
        Me.Btn8.BackColor = System.Drawing.Color.Black
        Me.Btn8.ForeColor = System.Drawing.Color.White
        Me.Btn8.UseVisualStyleBackColor = False
        '
        'Btn9
        '
        Me.Btn9.Location = New System.Drawing.Point(20, 190)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Size = New System.Drawing.Size(80, 30)
        Me.Btn9.Text = "关"
        Me.Btn9.BackColor = System.Drawing.Color.Black
        Me.Btn9.ForeColor = System.Drawing.Color.White
        Me.Btn9.UseVisualStyleBackColor = False
        '
        'Btn10
        '
        Me.Btn10.Location = New System.Drawing.Point(110, 190)
        Me.Btn10.Name = "Btn10"
        Me.Btn10.Size = New System.Drawing.Size(80, 30)
        Me.Btn10.Text = "关"
        Me.Btn10.BackColor = System.Drawing.Color.Black
        Me.Btn10.ForeColor = System.Drawing.Color.White
        Me.Btn10.UseVisualStyleBackColor = False
        '
        'Btn11
        '
        Me.Btn11.Location = New System.Drawing.Point(200, 190)
        Me.Btn11.Name = "Btn11"
        Me.Btn11.Size = New System.Drawing.Size(80, 30)
        Me.Btn11.Text = "关"
        Me.Btn11.BackColor = System.Drawing.Color.Black
        Me.Btn11.ForeColor = System.Drawing.Color.White
        Me.Btn11.UseVisualStyleBackColor = False
        '
        'Btn12
        '
        Me.Btn12.Location = New System.Drawing.Point(290, 190)
        Me.Btn12.Name = "Btn12"
        Me.Btn12.Size = New System.Drawing.Size(80, 30)
        Me.Btn12.Text = "关"
        Me.Btn12.BackColor = System.Drawing.Color.Black
        Me.Btn12.ForeColor = System.Drawing.Color.White
        Me.Btn12.UseVisualStyleBackColor = False
        '
        'Btn13
        '
        Me.Btn13.Location = New System.Drawing.Point(380, 190)
        Me.Btn13.Name = "Btn13"
        Me.Btn13.Size = New System.Drawing.Size(80, 30)
        Me.Btn13.Text = "关"
        Me.Btn13.BackColor = System.Drawing.Color.Black
        Me.Btn13.ForeColor = System.Drawing.Color.White
        Me.Btn13.UseVisualStyleBackColor = False
        '
        'Btn14
        '
        Me.Btn14.Location = New System.Drawing.Point(470, 190)
        Me.Btn14.Name = "Btn14"
        Me.Btn14.Size = New System.Drawing.Size(80, 30)
        Me.Btn14.Text = "关"
        Me.Btn14.BackColor = System.Drawing.Color.Black
        Me.Btn14.ForeColor = System.Drawing.Color.White
        Me.Btn14.UseVisualStyleBackColor = False
        '
        'Btn15
        '
        Me.Btn15.Location = New System.Drawing.Point(560, 190)
        Me.Btn15.Name = "Btn15"
        Me.Btn15.Size = New System.Drawing.Size(80, 30)
        Me.Btn15.Text = "关"
        Me.Btn15.BackColor = System.Drawing.Color.Black
        Me.Btn15.ForeColor = System.Drawing.Color.White
        Me.Btn15.UseVisualStyleBackColor = False
        '
        'Btn16
        '
        Me.Btn16.Location = New System.Drawing.Point(650, 190)
        Me.Btn16.Name = "Btn16"
        Me.Btn16.Size = New System.Drawing.Size(80, 30)
        Me.Btn16.Text = "关"
        Me.Btn16.BackColor = System.Drawing.Color.Black
        Me.Btn16.ForeColor = System.Drawing.Color.White
        Me.Btn16.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(20, 240)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(80, 30)
        Me.Button10.Text = "全开"
        Me.Button10.BackColor = System.Drawing.Color.Black
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(110, 240)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(80, 30)
        Me.Button19.Text = "全关"
        Me.Button19.BackColor = System.Drawing.Color.Black
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(200, 240)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 30)
        Me.Button11.Text = "停止"
        Me.Button11.BackColor = System.Drawing.Color.Black
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(290, 240)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(80, 30)
        Me.Button12.Text = "读时间"
        Me.Button12.BackColor = System.Drawing.Color.Black
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(380, 240)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(80, 30)
        Me.Button13.Text = "读状态"
        Me.Button13.BackColor = System.Drawing.Color.Black
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(470, 240)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(80, 30)
        Me.Button14.Text = "搜索设备"
        Me.Button14.BackColor = System.Drawing.Color.Black
        Me.Button14.ForeColor = System.Drawing.Color.White
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(560, 240)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 30)
        Me.Button15.Text = "清除"
        Me.Button15.BackColor = System.Drawing.Color.Black
        Me.Button15.ForeColor = System.Drawing.Color.White
        Me.Button15.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(650, 245)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(80, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 292)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Text = "公司网址："
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(100, 292)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(170, 20)
        Me.LinkLabel1.Text = "www.partner-site.example"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(275, 292)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 20)
        Me.Label5.Text = "或"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(300, 292)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(170, 20)
        Me.LinkLabel2.Text = "www.company-site.example"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 20)
        Me.Label3.Text = "版权所有 盗版必究  版本：V2.5"
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'Timer8
        '
        Me.Timer8.Interval = 100
        '
        'Timer16
        '
        Me.Timer16.Interval = 20
        '
        'Comm1
        '
        '
        'Mainfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 350)
        Me.Text = "电源控制器控制软件"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.Btn3)
        Me.Controls.Add(Me.Btn4)
        Me.Controls.Add(Me.Btn5)
        Me.Controls.Add(Me.Btn6)
        Me.Controls.Add(Me.Btn7)
        Me.Controls.Add(Me.Btn8)
        Me.Controls.Add(Me.Btn9)
        Me.Controls.Add(Me.Btn10)
        Me.Controls.Add(Me.Btn11)
        Me.Controls.Add(Me.Btn12)
        Me.Controls.Add(Me.Btn13)
        Me.Controls.Add(Me.Btn14)
        Me.Controls.Add(Me.Btn15)
        Me.Controls.Add(Me.Btn16)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label3)
        Me.Name = "Mainfrm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents Btn4 As System.Windows.Forms.Button
    Friend WithEvents Btn6 As System.Windows.Forms.Button
    Friend WithEvents Btn7 As System.Windows.Forms.Button
    Friend WithEvents Btn8 As System.Windows.Forms.Button
    Friend WithEvents Btn9 As System.Windows.Forms.Button
    Friend WithEvents Btn10 As System.Windows.Forms.Button
    Friend WithEvents Btn11 As System.Windows.Forms.Button
    Friend WithEvents Btn12 As System.Windows.Forms.Button
    Friend WithEvents Btn14 As System.Windows.Forms.Button
    Friend WithEvents Btn15 As System.Windows.Forms.Button
    Friend WithEvents Btn16 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Comm1 As System.IO.Ports.SerialPort
End Class
