''' <summary>
''' Exercises the shezhi tabs that change a unit or the stored devices: the address and interval
''' tabs send a frame and read the change back through Mainfrm; the channel-name and removal tabs
''' only touch cfl rows and Mainfrm's lists.
''' </summary>
Public Class SettingsTests
    Inherits Helpers

    <Fact>
    Public Sub Address_SentAndTaken_OutOfRangeRefused()
        Line(11)
        Start("English", Row(11), Row(13))
        OpenPort()
        Forms.shezhi.TabControl1.SelectedIndex = 2
        Forms.shezhi.TxtInput.Text = "11"
        Forms.shezhi.TextBox1.Text = "256"
        ' 256 lies outside 11-255 and is refused before any frame is sent.
        Assert.Equal({"Tip:~~The address must be 11-255!~~"}, Prompts(Sub() Forms.shezhi.Button4.PerformClick()))
        Forms.shezhi.TextBox1.Text = "13"
        Forms.shezhi.Button4.PerformClick()
        ' Command 2 goes to the current address B with data D, which is 13; the unit takes 13 as
        ' its address, while Frame(0) stays 11.
        Assert.Equal("Send:B  2  D" & vbCrLf, Forms.shezhi.Txtshuchu.Text)
        Assert.Equal(11, CInt(Forms.Mainfrm.Frame(0)))
        ' The unit now answers at 13: selecting that device gets its interval back.
        Pump(300)
        Quiet()
        Forms.Mainfrm.Label11.Text = ""
        ' Row 1 is device 13, which now answers the interval query.
        Forms.Mainfrm.ComboBox1.SelectedIndex = 1
        Pump(500)
        Assert.Equal("1", Forms.Mainfrm.Label11.Text)
        Forms.shezhi.Btn3.PerformClick()
        Assert.False(Forms.shezhi.Visible)
    End Sub

    <Fact>
    Public Sub Interval_SentAndReadBack()
        Line(11)
        Start("English", Row(11))
        OpenPort()
        Forms.shezhi.TabControl1.SelectedIndex = 3
        Forms.shezhi.Cmbshijian.Text = "7"
        Forms.shezhi.Button6.PerformClick()
        ' Data 7 sets the unit's interval, which command 4 later returns into Label11.
        Assert.Contains("Send:B  5  7" & vbCrLf, Forms.shezhi.Txtshuchu.Text)
        Pump(300)
        Quiet()
        Forms.Mainfrm.Button12.PerformClick()
        Pump(500)
        Assert.Equal("7", Forms.Mainfrm.Label11.Text)
    End Sub

    <Fact>
    Public Sub ChannelName_StoredAndShown_NoChannelRefused()
        Start("English", Row(11), Row(12))
        Forms.Mainfrm.ComboBox1.SelectedIndex = 1
        Forms.shezhi.TabControl1.SelectedIndex = 4
        Forms.shezhi.txtCopy.Text = "Fan"
        Assert.Equal({"Tip:~~Please choose a channel!~~"}, Prompts(Sub() Forms.shezhi.Button7.PerformClick()))
        Assert.Equal("Channel 3", Forms.Mainfrm.Button4.Text)
        Forms.shezhi.Comshebei.SelectedIndex = 2
        ' Index 2 of Comshebei is the third channel, shown on Button4.
        Forms.shezhi.Button7.PerformClick()
        Assert.Equal("Fan", Forms.Mainfrm.Button4.Text)
        ' Stored for device 12 only: re-reading after a language switch keeps it.
        Forms.Mainfrm.Combox1.SelectedIndex = 0
        Assert.Equal("Fan", Forms.Mainfrm.Button4.Text)
        Forms.Mainfrm.ComboBox1.SelectedIndex = 0
        Assert.Equal("通道3", Forms.Mainfrm.Button4.Text)
    End Sub

    <Fact>
    Public Sub RemoveDevice_EmptyList()
        Start("English", Row(11), Row(12, "Lamp"))
        Forms.shezhi.TabControl1.SelectedIndex = 5
        ' B3 removes the current device, 11, and 12 becomes current with its own names; B4 then
        ' removes the rest.
        Forms.shezhi.B3.PerformClick()
        Assert.Equal(1, Forms.Mainfrm.ComboBox1.Items.Count)
        Assert.Equal("12", Forms.Mainfrm.ComboBox1.Text)
        Assert.Equal("Lamp", Forms.Mainfrm.Button2.Text)
        Forms.shezhi.B4.PerformClick()
        Assert.Equal(0, Forms.Mainfrm.ComboBox1.Items.Count)
    End Sub
End Class
