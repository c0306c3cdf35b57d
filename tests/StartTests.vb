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
        Assert.Equal(11, Forms.Mainfrm.a(0))
    End Sub
End Class
