''' <summary>
''' Drives Mainfrm and the shezhi window against unit processes on a pty pair. It checks the frames
''' logged in Txtshuchu, the colours and labels that replies set, and the prompts shown when the
''' port is closed or no unit answers. Each test calls Line before Start so that Send.ini names the
''' new port, then calls OpenPort. Quiet comes before a single query so its reply is not mixed with
''' a polling reply. Frames print as hex bytes, so address 11 shows as B.
''' </summary>
Public Class SerialTests
    Inherits Helpers

    Private Function Monitor() As String
        Return Forms.shezhi.Txtshuchu.Text
    End Function

    <Fact>
    Public Sub OpenPort_SelectDevice_IntervalReachesTimeTab()
        Line(11, 12)
        Start("English", Row(11), Row(12, "Lamp"))
        OpenPort()
        Pump(300)
        Quiet()
        ' Selecting row 1 makes device 12 current: Frame(0) takes its address, the buttons take
        ' its names, and the unit's interval reply (1 by default) fills Label11 and Cmbshijian.
        Forms.Mainfrm.ComboBox1.SelectedIndex = 1
        Pump(500)
        Assert.Equal("12", Forms.Mainfrm.Label7.Text)
        Assert.Equal(12, CInt(Forms.Mainfrm.Frame(0)))
        Assert.Equal("Lamp", Forms.Mainfrm.Button2.Text)
        Assert.Equal("1", Forms.Mainfrm.Label11.Text)
        Assert.Equal("1", Forms.shezhi.Cmbshijian.Text)
    End Sub

    <Fact>
    Public Sub OneChannel_OnAndOff_LoggedAndPolled()
        Line(11)
        Start("English", Row(11))
        OpenPort()
        Forms.Mainfrm.Btn3.PerformClick()
        Pump(500)
        ' Address B (11), command 1, data 3: the unit sets bit 2, so channel 3 is on.
        Assert.Contains("Send:B  1  3" & vbCrLf, Monitor())
        Assert.Equal(Color.Red, Forms.Mainfrm.Btn3.ForeColor)
        Assert.Equal(Color.White, Forms.Mainfrm.Btn11.ForeColor)
        Assert.Equal(Color.White, Forms.Mainfrm.Btn4.ForeColor)
        Forms.Mainfrm.Combox1.SelectedIndex = 0
        Forms.Mainfrm.Btn11.PerformClick()
        Pump(500)
        ' Index 0 switches the log to Chinese; data &H13 is 19, and 19 - &H11 = 2 clears bit 2, so
        ' channel 3 goes off.
        Assert.Contains("发送:B  1  13" & vbCrLf, Monitor())
        Assert.Equal(Color.White, Forms.Mainfrm.Btn3.ForeColor)
        Assert.Equal(Color.Red, Forms.Mainfrm.Btn11.ForeColor)
    End Sub

    <Fact>
    Public Sub AllOn_Stop_AllOff_FollowTheUnit()
        Line(11)
        Start("English", Row(11))
        OpenPort()
        ' The unit's interval is 1 s: channel 1 at once, channel 2 a second later, then stop.
        Forms.Mainfrm.Button10.PerformClick()
        ' After 1.5 s of the all-on run (command 6), channels 1 and 2 are on; command 8 then ends
        ' the run, so channel 3 stays off.
        Pump(1500)
        Forms.Mainfrm.Button11.PerformClick()
        Pump(1500)
        Assert.Contains("Send:B  6", Monitor())
        Assert.Contains("Send:B  8  1", Monitor())
        Assert.Equal(Color.Red, Forms.Mainfrm.Btn2.ForeColor)
        Assert.Equal(Color.White, Forms.Mainfrm.Btn3.ForeColor)
        Assert.Equal(Color.White, Forms.Mainfrm.Button10.ForeColor)
        Forms.Mainfrm.Button19.PerformClick()
        Pump(2500)
        Assert.Contains("Send:B  7", Monitor())
        Assert.Equal(Color.Red, Forms.Mainfrm.Button19.ForeColor)
        Assert.Equal(Color.Red, Forms.Mainfrm.Btn9.ForeColor)
    End Sub

    <Fact>
    Public Sub Polling_UnitGone_NotConnectedMessages()
        Line(11)
        Start("English", Row(11))
        OpenPort()
        Pump(500)
        Assert.Equal(Color.Red, Forms.Mainfrm.Button19.ForeColor)
        Assert.Equal("3", Forms.Mainfrm.Label10.Text)
        StopUnits()
        ' With the units killed, polls go unanswered; during 9 s Prompts answers each error prompt
        ' with OK.
        Dim shown = Prompts(Sub() Pump(9000))
        Assert.True(shown.Count >= 2)
        Assert.Equal("错误:", shown(0))
        Assert.Equal("Error:", shown(1))
    End Sub

    <Fact>
    Public Sub ReadTime_ReadStatus_Clear()
        Line(11)
        Start("English", Row(11))
        OpenPort()
        Forms.Mainfrm.Btn1.PerformClick()
        Forms.Mainfrm.Btn3.PerformClick()
        Pump(300)
        Quiet()
        Forms.Mainfrm.Button13.PerformClick()
        Pump(500)
        ' Channels 1 and 3 are on, so the status query B 3 1 is answered with mask 5, binary 101.
        Assert.Contains("B  3  1  B  3  5" & vbCrLf, Monitor())
        Assert.Equal(Color.Red, Forms.Mainfrm.Button13.ForeColor)
        Assert.Equal(Color.White, Forms.Mainfrm.Button12.ForeColor)
        Quiet()
        Forms.Mainfrm.Button12.PerformClick()
        Pump(500)
        Assert.Contains("B  4  1  B  4  1" & vbCrLf, Monitor())
        Forms.Mainfrm.Button15.PerformClick()
        Assert.Equal("", Monitor())
    End Sub

    <Fact>
    Public Sub Search_FindsUnits_StoresNewOnes_OrNone()
        Line(11, 12)
        Start("English", Row(12, "Lamp"))
        OpenPort()
        ' Device 12 is already stored, so the scan adds only 11, which shows the default names.
        Dim shown = Prompts(Sub() Forms.Mainfrm.Button14.PerformClick())
        Assert.Equal({"Tip:~~Scanning is end!~~"}, shown)
        Assert.Equal({11, 12}, Forms.Mainfrm.ComboBox2.Items.Cast(Of Integer)())
        Assert.Equal(2, Forms.Mainfrm.ComboBox1.Items.Count)
        Assert.Equal("11", Forms.Mainfrm.ComboBox1.Text)
        Assert.Equal("Channel 1", Forms.Mainfrm.Button2.Text)
        Forms.Mainfrm.ComboBox1.SelectedIndex = 1
        Assert.Equal("Lamp", Forms.Mainfrm.Button2.Text)
        Pump(500)
        StopUnits()
        shown = Prompts(Sub() Forms.Mainfrm.Button14.PerformClick())
        Assert.Equal({"Tip:~~No device is connected!~~"}, shown)
    End Sub

    <Fact>
    Public Sub SettingsButton_ShowsWindow_AsksInterval()
        Line(11)
        Start("English", Row(11))
        OpenPort()
        Pump(300)
        Forms.shezhi.Hide()
        Forms.Mainfrm.Label11.Text = ""
        Quiet()
        ' Quiet stopped Timer8, so it is restarted for the interval query to be answered.
        Forms.Mainfrm.Button1.PerformClick()
        Forms.Mainfrm.Timer8.Start()
        Pump(500)
        Assert.True(Forms.shezhi.Visible)
        Assert.Equal("Com", Forms.shezhi.TabPage1.Text)
        Assert.Equal("1", Forms.Mainfrm.Label11.Text)
    End Sub

    <Fact>
    Public Sub PortClosed_PromptsInsteadOfSending_BadPortIsTold()
        ' Without Line the port stays unopened, so the button prompts in the current language
        ' instead of sending anything.
        Start("Chinese", Row(11))
        Assert.Equal({"提示:~~通讯端口未开启！~~"}, Prompts(Sub() Forms.Mainfrm.Btn5.PerformClick()))
        Forms.Mainfrm.Combox1.SelectedIndex = 1
        Assert.Equal({"Tip:~~Communications port is not open!~~"}, Prompts(Sub() Forms.Mainfrm.Btn5.PerformClick()))
        Assert.Equal("", Monitor())
        Forms.shezhi.Cmbchuankou.Text = "/dev/dykzq-none"
        Assert.Equal({"Tip:~~The serial port cannot be opened!~~"}, Prompts(Sub() Forms.shezhi.BtnOK.PerformClick()))
        Assert.False(Forms.Mainfrm.Comm1.IsOpen)
    End Sub
End Class
