Public Class StartTests
    Inherits Helpers

    <Fact>
    Public Sub Start_LoadsSettingsDevicesAndNames()
        Port = "/dev/ttyS9"
        Start("English", Row(11), Row(12, "Lamp"))
        Assert.Equal("English", Forms.Mainfrm.Combox1.Text)
        Assert.Equal("SET", Forms.Mainfrm.Button1.Text)
        Assert.True(Forms.shezhi.Visible)
        Assert.Equal("/dev/ttyS9", Forms.shezhi.Cmbchuankou.Text)
        Assert.Equal("9600", Forms.shezhi.Cmbbotelv.Text)
        Assert.Equal(2, Forms.Mainfrm.ComboBox1.Items.Count)
        Assert.Equal("11", Forms.Mainfrm.ComboBox1.Text)
        Assert.Equal("Channel 1", Forms.Mainfrm.Button2.Text)
        Assert.Equal(11, CInt(Forms.Mainfrm.a(0)))
        Forms.Mainfrm.ComboBox1.SelectedIndex = 1
        Assert.Equal("Lamp", Forms.Mainfrm.Button2.Text)
    End Sub

    <Fact>
    Public Sub Language_RelabelsBothWindowsAndNames()
        Start("English", Row(11))
        Forms.Mainfrm.Combox1.SelectedIndex = 0
        Assert.Equal("设置", Forms.Mainfrm.Button1.Text)
        Assert.Equal("串口设置", Forms.shezhi.TabPage1.Text)
        Assert.Equal("通道1", Forms.Mainfrm.Button2.Text)
        Assert.Equal("通道3", Forms.shezhi.Comshebei.Items(2))
        Forms.Mainfrm.Combox1.SelectedIndex = 1
        Assert.Equal("SET", Forms.Mainfrm.Button1.Text)
        Assert.Equal("COM", Forms.shezhi.TabPage1.Text)
        Assert.Equal("Channel 1", Forms.Mainfrm.Button2.Text)
        Assert.Equal(8, Forms.shezhi.Comshebei.Items.Count)
    End Sub

    <Fact>
    Public Sub Quit_NoKeepsTheWindow_IniRoundTrip()
        Start("English", Row(11))
        Dim asked = Prompts(Sub() Forms.Mainfrm.Close(), DialogResult.No)
        Assert.Equal({"Tip:"}, asked)
        Assert.True(Forms.Mainfrm.Visible)
        Assert.Equal("English", dykzq.My.Settings.UserName)
        ' Yes ends the process after WriteINI; what it writes comes back through Load.
        Dim ini = Application.StartupPath & "\Send.ini"
        dykzq.WriteINI("语言", "Language", "Chinese", ini)
        dykzq.WriteINI("串口", "COM", "/dev/ttyS7", ini)
        dykzq.WriteINI("新", "Key", "v", ini)
        Forms.Mainfrm = Nothing
        Forms.shezhi = Nothing
        Forms.Mainfrm.Show()
        Assert.Equal("Chinese", Forms.Mainfrm.Combox1.Text)
        Assert.Equal("/dev/ttyS7", Forms.shezhi.Cmbchuankou.Text)
        Assert.Equal("9600", Forms.shezhi.Cmbbotelv.Text)
        Assert.Equal("v", dykzq.GetINI("新", "Key", "", ini))
        Assert.Equal("d", dykzq.GetINI("语言", "Missing", "d", ini))
        Assert.Equal("d", dykzq.GetINI("语言", "Language", "d", ini & ".none"))
    End Sub

    <Fact>
    Public Sub WebLinks_HandTheAddressToProcessStart()
        Start("English", Row(11))
        ' Mono 6.8's shell execute here refuses every document and URL, so Process.Start's own error
        ' shows that the click reached it; its stack names the handler.
        For Each link In {Forms.Mainfrm.LinkLabel1, Forms.Mainfrm.LinkLabel2}
            Dim clicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim e = Record.Exception(Sub() clicked.Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))}))
            Assert.IsType(Of ComponentModel.Win32Exception)(e.InnerException)
            Assert.Contains(link.Name & "_LinkClicked", e.InnerException.StackTrace)
            Assert.Contains("Process.Start", e.InnerException.StackTrace)
        Next
    End Sub
End Class
