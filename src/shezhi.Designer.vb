<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class shezhi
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cmbchuankou = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cmbbotelv = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cmbxiaoyan = New System.Windows.Forms.ComboBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Txtshuchu = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtInput = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cmbshijian = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Comshebei = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCopy = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.L1 = New System.Windows.Forms.Label()
        Me.B3 = New System.Windows.Forms.Button()
        Me.B4 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(384, 261)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(376, 235)
        Me.TabPage1.Text = "串口设置"
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Cmbchuankou)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Cmbbotelv)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Cmbxiaoyan)
        Me.TabPage1.Controls.Add(Me.BtnOK)
        Me.TabPage1.Controls.Add(Me.BtnCancel)
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(376, 235)
        Me.TabPage2.Text = "串口监视"
        Me.TabPage2.Controls.Add(Me.Txtshuchu)
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(376, 235)
        Me.TabPage3.Text = "地址设置"
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.TxtInput)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Btn3)
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(376, 235)
        Me.TabPage4.Text = "时间设置"
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Cmbshijian)
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.Button5)
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(376, 235)
        Me.TabPage5.Text = "设备名称"
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.Comshebei)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.txtCopy)
        Me.TabPage5.Controls.Add(Me.Button7)
        Me.TabPage5.Controls.Add(Me.Button8)
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(376, 235)
        Me.TabPage6.Text = "备注"
        Me.TabPage6.Controls.Add(Me.L1)
        Me.TabPage6.Controls.Add(Me.B3)
        Me.TabPage6.Controls.Add(Me.B4)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Text = "串口号："
        '
        'Cmbchuankou
        '
        Me.Cmbchuankou.Location = New System.Drawing.Point(110, 17)
        Me.Cmbchuankou.Name = "Cmbchuankou"
        Me.Cmbchuankou.Size = New System.Drawing.Size(150, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Text = "波特率："
        '
        'Cmbbotelv
        '
        Me.Cmbbotelv.Location = New System.Drawing.Point(110, 52)
        Me.Cmbbotelv.Name = "Cmbbotelv"
        Me.Cmbbotelv.Size = New System.Drawing.Size(150, 20)
        Me.Cmbbotelv.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "数据位："
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Text = "停止位："
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.Text = "效验位："
        '
        'Cmbxiaoyan
        '
        Me.Cmbxiaoyan.Location = New System.Drawing.Point(110, 147)
        Me.Cmbxiaoyan.Name = "Cmbxiaoyan"
        Me.Cmbxiaoyan.Size = New System.Drawing.Size(150, 20)
        Me.Cmbxiaoyan.Text = "无"
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(60, 190)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 26)
        Me.BtnOK.Text = "确定"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(170, 190)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 26)
        Me.BtnCancel.Text = "取消"
        '
        'Txtshuchu
        '
        Me.Txtshuchu.Location = New System.Drawing.Point(0, 0)
        Me.Txtshuchu.Name = "Txtshuchu"
        Me.Txtshuchu.Size = New System.Drawing.Size(376, 235)
        Me.Txtshuchu.Multiline = True
        Me.Txtshuchu.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txtshuchu.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(300, 20)
        Me.Label6.Text = "       请输入设备地址：（11-255）"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 20)
        Me.Label10.Text = "   前地址："
        '
        'TxtInput
        '
        Me.TxtInput.Location = New System.Drawing.Point(110, 57)
        Me.TxtInput.Name = "TxtInput"
        Me.TxtInput.Size = New System.Drawing.Size(100, 21)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(20, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 20)
        Me.Label11.Text = "现地址："
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(110, 92)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 21)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(60, 140)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 26)
        Me.Button4.Text = "确定"
        '
        'Btn3
        '
        Me.Btn3.Location = New System.Drawing.Point(170, 140)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(80, 26)
        Me.Btn3.Text = "取消"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Text = "    全开的时间间隔："
        '
        'Cmbshijian
        '
        Me.Cmbshijian.Location = New System.Drawing.Point(180, 27)
        Me.Cmbshijian.Name = "Cmbshijian"
        Me.Cmbshijian.Size = New System.Drawing.Size(80, 20)
        Me.Cmbshijian.Items.AddRange(New Object() {"0", "1", "2", "3", "5", "10", "30", "60"})
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(60, 100)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 26)
        Me.Button6.Text = "确定"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(170, 100)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 26)
        Me.Button5.Text = "取消"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 20)
        Me.Label8.Text = "通道："
        '
        'Comshebei
        '
        Me.Comshebei.Location = New System.Drawing.Point(110, 27)
        Me.Comshebei.Name = "Comshebei"
        Me.Comshebei.Size = New System.Drawing.Size(120, 20)
        Me.Comshebei.Items.AddRange(New Object() {"通道1", "通道2", "通道3", "通道4", "通道5", "通道6", "通道7", "通道8"})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 20)
        Me.Label9.Text = "设备名称："
        '
        'txtCopy
        '
        Me.txtCopy.Location = New System.Drawing.Point(110, 62)
        Me.txtCopy.Name = "txtCopy"
        Me.txtCopy.Size = New System.Drawing.Size(120, 21)
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(60, 110)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 26)
        Me.Button7.Text = "确定"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(170, 110)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 26)
        Me.Button8.Text = "关闭"
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(20, 30)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(250, 20)
        Me.L1.Text = "      清除或清空数据库："
        '
        'B3
        '
        Me.B3.Location = New System.Drawing.Point(30, 70)
        Me.B3.Name = "B3"
        Me.B3.Size = New System.Drawing.Size(100, 26)
        Me.B3.Text = "清除设备"
        '
        'B4
        '
        Me.B4.Location = New System.Drawing.Point(150, 70)
        Me.B4.Name = "B4"
        Me.B4.Size = New System.Drawing.Size(100, 26)
        Me.B4.Text = "清空设备"
        '
        'shezhi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 261)
        Me.Text = "设置"
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "shezhi"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cmbchuankou As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cmbbotelv As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Cmbxiaoyan As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Txtshuchu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtInput As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cmbshijian As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Comshebei As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCopy As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents B3 As System.Windows.Forms.Button
    Friend WithEvents B4 As System.Windows.Forms.Button
End Class
