''' <summary>
''' Checks what Mainfrm's start reads from Send.ini and cfl, the relabelling done by the language
''' choice, the quit prompt, the INI read and write helpers, and the two web links. No serial line
''' is started, so Port is only a text that the settings window shows.
''' </summary>
Public Class StartTests
    Inherits Helpers

    <Fact>
    Public Sub Start_LoadsSettingsDevicesAndNames()
        ' No device is behind this path; it only needs to come back in Cmbchuankou.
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
        Assert.Equal(11, CInt(Forms.Mainfrm.Frame(0)))
        Forms.Mainfrm.ComboBox1.SelectedIndex = 1
        Assert.Equal("Lamp", Forms.Mainfrm.Button2.Text)
    End Sub

    <Fact>
    Public Sub Language_RelabelsBothWindowsAndNames()
        Start("English", Row(11))
        ' Index 0 is Chinese and index 1 is English; names stored as the 通道n defaults follow the
        ' language.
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
        ' Answering No leaves Mainfrm open; the prompt has a caption and no l1 text.
        Dim asked = Prompts(Sub() Forms.Mainfrm.Close(), DialogResult.No)
        Assert.Equal({"Tip:"}, asked)
        Assert.True(Forms.Mainfrm.Visible)
        Assert.Equal("English", dykzq.My.Settings.UserName)
        ' Yes ends the process after WriteINI; what it writes comes back through Load.
        Dim ini = Application.StartupPath & "\Send.ini"
        dykzq.WriteINI("语言", "Language", "Chinese", ini)
        dykzq.WriteINI("串口", "COM", "/dev/ttyS7", ini)
        dykzq.WriteINI("新", "Key", "v", ini)
        ' Dropping both default instances makes Show build new windows, so their Load reads the
        ' INI afresh.
        Forms.Mainfrm = Nothing
        Forms.shezhi = Nothing
        Forms.Mainfrm.Show()
        Assert.Equal("Chinese", Forms.Mainfrm.Combox1.Text)
        Assert.Equal("/dev/ttyS7", Forms.shezhi.Cmbchuankou.Text)
        Assert.Equal("9600", Forms.shezhi.Cmbbotelv.Text)
        Assert.Equal("v", dykzq.GetINI("新", "Key", "", ini))
        ' A missing key and a missing file both give back the default passed in.
        Assert.Equal("d", dykzq.GetINI("语言", "Missing", "d", ini))
        Assert.Equal("d", dykzq.GetINI("语言", "Language", "d", ini & ".none"))
    End Sub

    <Fact>
    Public Sub WebLinks_HandTheAddressToTheOpener()
        Start("English", Row(11))
        ' A stand-in xdg-open first on PATH writes down each address it is handed.
        Dim dir = Application.StartupPath & "/opener", opened = dir & "/opened"
        IO.Directory.CreateDirectory(dir)
        IO.File.Delete(opened)
        IO.File.WriteAllText(dir & "/xdg-open", "#!/bin/sh" & vbLf & "echo ""$@"" >> " & opened & vbLf)
        Shell("chmod +x " & dir & "/xdg-open", AppWinStyle.Hide, True)
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Try
            ' OnLinkClicked is protected, so reflection raises each link's click as a user's click
            ' would.
            Dim clicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim links = {Forms.Mainfrm.LinkLabel1, Forms.Mainfrm.LinkLabel2}
            For n = 1 To 2
                clicked.Invoke(links(n - 1), {New LinkLabelLinkClickedEventArgs(links(n - 1).Links(0))})
                Dim until = DateTime.Now.AddSeconds(5)
                ' Waits up to 5 s for the nth line, since the opener runs apart from this thread.
                While (Not IO.File.Exists(opened) OrElse IO.File.ReadAllLines(opened).Length < n) AndAlso DateTime.Now < until
                    Pump(20)
                End While
            Next
        Finally
            ' PATH is restored even if a click throws, so later tests find the real opener.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.Equal({"www.partner-site.example", "www.company-site.example"}, IO.File.ReadAllLines(opened))
        Assert.True(Forms.Mainfrm.Visible)
    End Sub
End Class
