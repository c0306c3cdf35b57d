' Main window of a serial-port power controller: it restores language and port settings from
' Send.ini, lists device IDs from the cfl table of a Jet database, captions the eight channel
' buttons from the chosen device's row, and sends three-byte frames on Comm1 from the all-on and
' all-off buttons. The shared Frame array is filled piecemeal, so each sender's bytes depend on
' which sender last wrote the other slots. Combox1 picks the language: handlers compare it against
' "Chinese" or "English" to choose captions and messages. The settings window shezhi and the
' prompt window tishi are driven from here, and closing writes the language and port choices back
' to the INI file.
Imports System.Data.OleDb
Partial Public Class Mainfrm
    Inherits System.Windows.Forms.Form

    ' Frame is what every sender fills (address, command, data), Reply the polled reply, Probe the
    ' search probe. ScanAddress is the next address Timer16 probes, Misses the misses Timer8 counts,
    ' and Spin the count of the busy delays.
    Friend Frame(2), Reply(2), Probe(2) As Byte
    Friend Spin, Misses, Data As Integer
    Friend ScanAddress As Integer = 11
    ''' <summary>
    ''' Holds the last query text; each database handler overwrites it before use.
    ''' </summary>
    Friend sqlStr As String
    ''' <summary>
    ''' Used only to carry the connection string; each handler opens its own OleDbConnection built
    ''' from it.
    ''' </summary>
    Friend strConn As New OleDbConnection

#Region "关闭窗体"
    ''' <summary>
    ''' Asks for confirmation in the current language; a Yes saves language and port to Send.ini and
    ''' ends the process, a No cancels the close.
    ''' </summary>
    Private Sub Mainfrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Dropped so the confirmation box is not kept behind the always-on-top settings window.
        shezhi.TopMost = False
        Dim inipath As String
        ' Any language value other than "Chinese", including an empty one, takes the English
        ' branch.
        If Combox1.Text = "Chinese" Then
            If MsgBox("您真的要退出吗？", vbYesNo + vbQuestion, "提示") = vbYes Then '判断用户选择

                ' The INI file sits beside the executable, and these section and key names match
                ' the ones Mainfrm_Load reads, so the values come back on the next start.
                inipath = Application.StartupPath & "\Send.ini"

                WriteINI("语言", "Language", Combox1.Text, inipath)
                WriteINI("串口", "COM", shezhi.Cmbchuankou.Text, inipath)
                WriteINI("串口", "Baud rate", shezhi.Cmbbotelv.Text, inipath)
                End

            Else
                ' Cancelling keeps the form open; the settings block below then still runs for
                ' this declined close.
                e.Cancel = True
            End If
            ' End ends the process at once, so this block is reached only when the user answers
            ' No.
            With My.Settings

                ' Empty texts are skipped so a blank control does not wipe an earlier stored
                ' value.
                If Combox1.Text.Length > 0 Then .UserName = Combox1.Text
                If shezhi.Cmbchuankou.Text.Length > 0 Then .UserName1 = shezhi.Cmbchuankou.Text
                If shezhi.Cmbbotelv.Text.Length > 0 Then .UserName2 = shezhi.Cmbbotelv.Text

                If shezhi.Cmbshijian.Text.Length > 0 Then .UserName5 = shezhi.Cmbshijian.Text

            End With
        Else
            If MsgBox("Do you really want to quit it?", vbYesNo + vbQuestion, "Tip") = vbYes Then '判断用户选择
                inipath = Application.StartupPath & "\Send.ini"
                WriteINI("语言", "Language", Combox1.Text, inipath)
                WriteINI("串口", "COM", shezhi.Cmbchuankou.Text, inipath)
                WriteINI("串口", "Baud rate", shezhi.Cmbbotelv.Text, inipath)
                End

            Else
                e.Cancel = True
            End If
            With My.Settings

                If Combox1.Text.Length > 0 Then .UserName = Combox1.Text
                If shezhi.Cmbchuankou.Text.Length > 0 Then .UserName1 = shezhi.Cmbchuankou.Text
                If shezhi.Cmbbotelv.Text.Length > 0 Then .UserName2 = shezhi.Cmbbotelv.Text
                ' Only the English branch also stores TxtInput and TextBox1 from the settings
                ' window.
                If shezhi.TxtInput.Text.Length > 0 Then .UserName3 = shezhi.TxtInput.Text
                If shezhi.TextBox1.Text.Length > 0 Then .UserName4 = shezhi.TextBox1.Text
                If shezhi.Cmbshijian.Text.Length > 0 Then .UserName5 = shezhi.Cmbshijian.Text
            End With
        End If

    End Sub
#End Region

#Region "装载窗体"
    ''' <summary>
    ''' Restores the INI values, starts Timer1, shows the settings window, then binds the device
    ''' list and captions Button2 to Button9 from the first device's row.
    ''' </summary>
    Private Sub Mainfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim inipath As String

        inipath = Application.StartupPath & "\Send.ini"
        ' A missing key yields an empty string, which the later "Chinese" tests treat as English.
        Combox1.Text = GetINI("语言", "Language", "", inipath)
        shezhi.Cmbchuankou.Text = GetINI("串口", "COM", "", inipath)
        shezhi.Cmbbotelv.Text = GetINI("串口", "Baud rate", "", inipath)
        Timer1.Start()  '开启计时器  
        shezhi.Show()
        shezhi.TopMost = True
        shezhi.StartPosition = FormStartPosition.CenterScreen

        ' The database path is relative, unlike the INI path built from StartupPath.
        strConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=cfl.mdb"
        sqlStr = "SELECT ID from cfl ORDER BY ID ASC "
        Dim conn As New OleDbConnection(strConn.ConnectionString)
        Dim cmd As New OleDbCommand(sqlStr, conn)
        Dim reader As OleDbDataReader
        Dim adp As OleDbDataAdapter = New OleDbDataAdapter
        conn.Open()
        adp.SelectCommand = cmd
        Dim data As DataSet = New DataSet
        ' Loads every ID in ascending order into the "cfl" table of the DataSet, which then
        ' becomes ComboBox1's list.
        adp.Fill(data, "cfl")
        ComboBox1.DataSource = data.Tables("cfl")
        ComboBox1.DisplayMember = "ID"
        ' The same command object is reused for the per-device row query.
        cmd.CommandText = "SELECT * from cfl where ID=@ID"
        cmd.Connection = conn
        ' With an empty table nothing is selected, ComboBox1.Text stays empty, the row query finds
        ' nothing and the buttons keep their designer captions.
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
        End If
        ' OleDb binds parameters by position, so this single parameter fills the one placeholder
        ' whatever its name.
        cmd.Parameters.Add(New OleDbParameter("@ID", ComboBox1.Text))
        reader = cmd.ExecuteReader()
        ' Should several rows share an ID, the last one read sets the captions.
        While reader.Read
            ' Columns 1 to 8 feed Button2 to Button9. A stored default name is swapped for the
            ' current language's form, so "通道3" in column 3 with English selected gives Button4
            ' "Channel 3", while a custom name such as "Fan" is shown unchanged.
            If reader.Item(1).ToString = "通道1" Then
                If Combox1.Text = "Chinese" Then
                    Button2.Text = "通道1"
                Else
                    Button2.Text = "Channel 1"
                End If

            Else : Button2.Text = reader.Item(1).ToString
            End If
            If reader.Item(2).ToString = "通道2" Then
                If Combox1.Text = "Chinese" Then
                    Button3.Text = "通道2"
                Else
                    Button3.Text = "Channel 2"
                End If

            Else : Button3.Text = reader.Item(2).ToString
            End If
            If reader.Item(3).ToString = "通道3" Then
                If Combox1.Text = "Chinese" Then
                    Button4.Text = "通道3"
                Else
                    Button4.Text = "Channel 3"
                End If

            Else : Button4.Text = reader.Item(3).ToString
            End If
            If reader.Item(4).ToString = "通道4" Then
                If Combox1.Text = "Chinese" Then
                    Button5.Text = "通道4"
                Else
                    Button5.Text = "Channel 4"
                End If

            Else : Button5.Text = reader.Item(4).ToString
            End If
            If reader.Item(5).ToString = "通道5" Then
                If Combox1.Text = "Chinese" Then
                    Button6.Text = "通道5"
                Else
                    Button6.Text = "Channel 5"
                End If

            Else : Button6.Text = reader.Item(5).ToString
            End If
            If reader.Item(6).ToString = "通道6" Then
                If Combox1.Text = "Chinese" Then
                    Button7.Text = "通道6"
                Else
                    Button7.Text = "Channel 6"
                End If

            Else : Button7.Text = reader.Item(6).ToString
            End If
            If reader.Item(7).ToString = "通道7" Then
                If Combox1.Text = "Chinese" Then
                    Button8.Text = "通道7"
                Else
                    Button8.Text = "Channel 7"
                End If

            Else : Button8.Text = reader.Item(7).ToString
            End If
            If reader.Item(8).ToString = "通道8" Then
                If Combox1.Text = "Chinese" Then
                    Button9.Text = "通道8"
                Else
                    Button9.Text = "Channel 8"
                End If

            Else : Button9.Text = reader.Item(8).ToString
            End If
        End While
        ' The reader is closed before its connection.
        reader.Close()
        conn.Close()
    End Sub

#End Region


#Region "网址链接"
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.partner-site.example")
    End Sub
#End Region


#Region "COMBOX1改变事件"
    ''' <summary>
    ''' A language change re-reads the current device's row (ComboBox1) so default channel names
    ''' follow the language.
    ''' </summary>
    Private Sub Combox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combox1.SelectedIndexChanged
        ' Repeats the load-time row lookup with the same connection string, but does not rebind
        ' ComboBox1's list.
        strConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=cfl.mdb"
        ' This list query never runs here; CommandText is replaced before the reader is opened.
        sqlStr = "SELECT ID from cfl ORDER BY ID ASC"
        Dim conn As New OleDbConnection(strConn.ConnectionString)
        Dim cmd As New OleDbCommand(sqlStr, conn)
        Dim reader As OleDbDataReader

        conn.Open()
        cmd.CommandText = "SELECT * from cfl where ID=@ID"
        cmd.Connection = conn
        ' The key is the selected device ID from ComboBox1, not the language box.
        cmd.Parameters.Add(New OleDbParameter("@ID", ComboBox1.Text))
        reader = cmd.ExecuteReader()
        While reader.Read
            If reader.Item(1).ToString = "通道1" Then
                If Combox1.Text = "Chinese" Then
                    Button2.Text = "通道1"
                Else
                    Button2.Text = "Channel 1"
                End If

            Else : Button2.Text = reader.Item(1).ToString
            End If
            If reader.Item(2).ToString = "通道2" Then
                If Combox1.Text = "Chinese" Then
                    Button3.Text = "通道2"
                Else
                    Button3.Text = "Channel 2"
                End If

            Else : Button3.Text = reader.Item(2).ToString
            End If
            If reader.Item(3).ToString = "通道3" Then
                If Combox1.Text = "Chinese" Then
                    Button4.Text = "通道3"
                Else
                    Button4.Text = "Channel 3"
                End If

            Else : Button4.Text = reader.Item(3).ToString
            End If
            If reader.Item(4).ToString = "通道4" Then
                If Combox1.Text = "Chinese" Then
                    Button5.Text = "通道4"
                Else
                    Button5.Text = "Channel 4"
                End If

            Else : Button5.Text = reader.Item(4).ToString
            End If
            If reader.Item(5).ToString = "通道5" Then
                If Combox1.Text = "Chinese" Then
                    Button6.Text = "通道5"
                Else
                    Button6.Text = "Channel 5"
                End If

            Else : Button6.Text = reader.Item(5).ToString
            End If
            If reader.Item(6).ToString = "通道6" Then
                If Combox1.Text = "Chinese" Then
                    Button7.Text = "通道6"
                Else
                    Button7.Text = "Channel 6"
                End If

            Else : Button7.Text = reader.Item(6).ToString
            End If
            If reader.Item(7).ToString = "通道7" Then
                If Combox1.Text = "Chinese" Then
                    Button8.Text = "通道7"
                Else
                    Button8.Text = "Channel 7"
                End If

            Else : Button8.Text = reader.Item(7).ToString
            End If
            If reader.Item(8).ToString = "通道8" Then
                If Combox1.Text = "Chinese" Then
                    Button9.Text = "通道8"
                Else
                    Button9.Text = "Channel 8"
                End If

            Else : Button9.Text = reader.Item(8).ToString
            End If
        End While
        reader.Close()
        conn.Close()

        ' Only the exact values "English" and "Chinese" recaption the UI; any other value leaves
        ' all texts as they were.
        If Combox1.Text = "English" Then
            ' The channel choice is cleared because its item list is rebuilt below in the new
            ' language.
            shezhi.Comshebei.Text = ""
            shezhi.txtCopy.Text = ""

            ' Btn1 to Btn8 carry ON and Btn9 to Btn16 OFF, the same split that Button10_Click
            ' colours red and white.
            Btn1.Text = "ON"  '窗体上方继电器状态
            Btn2.Text = "ON"
            Btn3.Text = "ON"
            Btn4.Text = "ON"
            Btn5.Text = "ON"
            Btn6.Text = "ON"
            Btn7.Text = "ON"
            Btn8.Text = "ON"
            Btn9.Text = "OFF"
            Btn10.Text = "OFF"
            Btn11.Text = "OFF"
            Btn12.Text = "OFF"
            Btn13.Text = "OFF"
            Btn14.Text = "OFF"
            Btn15.Text = "OFF"
            Btn16.Text = "OFF"

            Label2.Text = "channel display"
            Label2.TextAlign = ContentAlignment.MiddleLeft
            Button10.Text = "ON/ALL"
            Button19.Text = "OFF/ALL"
            Button11.Text = "Stop"
            Button1.Text = "SET"
            Label4.Text = "http:"
            Label5.Text = "or"
            Label3.Text = "All rights reserved  Ver:V2.5"
            Me.Text = "Power Controller"
            Label1.Text = "Language(语言):"
            shezhi.TabPage1.Text = "COM"
            shezhi.TabPage2.Text = "Displayr"
            shezhi.TabPage3.Text = "Address"
            shezhi.Label10.Text = "Former address:"
            shezhi.Label11.Text = "Now address:"
            shezhi.TabPage4.Text = "Time"
            shezhi.TabPage5.Text = "Derice Name"
            shezhi.TabPage6.Text = "Notes"
            shezhi.L1.Text = "Clear or empty the database:"
            shezhi.Label1.Text = "Serial No:"
            shezhi.Label2.Text = "Baud rate:"
            shezhi.Label3.Text = "Data bit:"
            shezhi.Label4.Text = "Stop bit:"
            shezhi.Label5.Text = "Parity:"
            shezhi.BtnOK.Text = "OK"
            shezhi.BtnCancel.Text = "Cancel"
            ' The 11–255 range shown here matches ScanAddress starting at 11.
            shezhi.Label6.Text = "Please enter the derice address:(11-255)"
            shezhi.Btn3.Text = "Cancel"
            shezhi.Button4.Text = "OK"
            shezhi.Label7.Text = "Full time interral:(s)"
            shezhi.Button5.Text = "Cancel"
            shezhi.Button6.Text = "OK"
            shezhi.Label8.Text = "Channel:"
            shezhi.Label9.Text = "Device name:"
            shezhi.Button7.Text = "OK"
            shezhi.Button8.Text = "Close"
            shezhi.Cmbxiaoyan.Text = "tested"
            ' These eight names are the English forms of the defaults that the row lookup
            ' converts.
            shezhi.Comshebei.Items.Clear()
            shezhi.Comshebei.Items.Add("Channel 1")
            shezhi.Comshebei.Items.Add("Channel 2")
            shezhi.Comshebei.Items.Add("Channel 3")
            shezhi.Comshebei.Items.Add("Channel 4")
            shezhi.Comshebei.Items.Add("Channel 5")
            shezhi.Comshebei.Items.Add("Channel 6")
            shezhi.Comshebei.Items.Add("Channel 7")
            shezhi.Comshebei.Items.Add("Channel 8")
            shezhi.Text = "Set"
            Label6.Text = "Address"
            Label8.Text = "Data number"
            Label9.Text = "time(s)"
            Label12.Text = "State"
            Button12.Text = "Readtime"
            Button13.Text = "Readsta"
            Button14.Text = "Search"
            Button15.Text = "Clear"
            Label14.Text = "Select Device:"
            shezhi.B3.Text = "RemoveID"
            shezhi.B4.Text = "EmptyID"

        ElseIf Combox1.Text = "Chinese" Then
            ' The channel choice is cleared because its item list is rebuilt below in the new
            ' language.
            shezhi.Comshebei.Text = ""
            shezhi.txtCopy.Text = ""

            Btn1.Text = "开"
            Btn2.Text = "开"  '窗体上方继电器状态
            Btn3.Text = "开"
            Btn4.Text = "开"
            Btn5.Text = "开"
            Btn6.Text = "开"
            Btn7.Text = "开"
            Btn8.Text = "开"
            Btn9.Text = "关"
            Btn10.Text = "关"
            Btn11.Text = "关"
            Btn12.Text = "关"
            Btn13.Text = "关"
            Btn14.Text = "关"
            Btn15.Text = "关"
            Btn16.Text = "关"

            Label2.Text = "　通道状态显示"

            Button10.Text = "全开"
            Button19.Text = "全关"

            Button11.Text = "停止"
            Button1.Text = "设置"

            Label4.Text = "公司网址："
            Label5.Text = "或"
            Label3.Text = "版权所有 盗版必究  版本：V2.5"
            Me.Text = "电源控制器控制软件"
            Label1.Text = "语言(Language):"
            shezhi.TabPage1.Text = "串口设置"
            shezhi.TabPage2.Text = "串口监视"
            shezhi.TabPage3.Text = "地址设置"
            shezhi.Label10.Text = "   前地址："
            shezhi.Label11.Text = "现地址："
            shezhi.TabPage4.Text = "时间设置"
            shezhi.TabPage5.Text = "设备名称"
            shezhi.TabPage6.Text = "备注"
            shezhi.L1.Text = "      清除或清空数据库："
            shezhi.Label1.Text = "串口号："
            shezhi.Label2.Text = "波特率："
            shezhi.Label3.Text = "数据位："
            shezhi.Label4.Text = "停止位："
            shezhi.Label5.Text = "效验位："
            shezhi.BtnOK.Text = "确定"
            shezhi.BtnCancel.Text = "取消"
            shezhi.Label6.Text = "       请输入设备地址：（11-255）"
            shezhi.Btn3.Text = "取消"
            shezhi.Button4.Text = "确定"
            shezhi.Label7.Text = "    全开的时间间隔："
            shezhi.Button5.Text = "取消"
            shezhi.Button6.Text = "确定"
            shezhi.Label8.Text = "通道："
            shezhi.Label9.Text = "设备名称："
            shezhi.Button7.Text = "确定"
            shezhi.Button8.Text = "关闭"
            shezhi.Cmbxiaoyan.Text = "无"
            ' These are the same strings the row lookup compares against, so a channel renamed to
            ' one of them is treated as a default.
            shezhi.Comshebei.Items.Clear()
            shezhi.Comshebei.Items.Add("通道1")
            shezhi.Comshebei.Items.Add("通道2")
            shezhi.Comshebei.Items.Add("通道3")
            shezhi.Comshebei.Items.Add("通道4")
            shezhi.Comshebei.Items.Add("通道5")
            shezhi.Comshebei.Items.Add("通道6")
            shezhi.Comshebei.Items.Add("通道7")
            shezhi.Comshebei.Items.Add("通道8")

            Label6.Text = " 地址"
            Label8.Text = "数据个数"
            Label9.Text = "时间(s)"
            Label12.Text = "状态"
            Button12.Text = "读时间"
            Button13.Text = "读状态"
            Button14.Text = "搜索设备"
            Button15.Text = "清除"
            Label14.Text = "     选择设备:"
            shezhi.B3.Text = "清除设备"
            shezhi.B4.Text = "清空设备"
            shezhi.Text = "设置"
        End If

    End Sub
#End Region

#Region "超链接"
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("www.company-site.example")   '本公司网址
    End Sub

#End Region

#Region "单路打开"
    ''' <summary>
    ''' Sends one byte, wb(0) = 3, since the count passed to Write is 1. IsOpen is not checked
    ''' first, so Write throws if the port is closed.
    ''' </summary>
    Private Sub Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim wb(2) As Byte
        wb(0) = 3
        wb(2) = 4
        Comm1.Write(wb, 0, 1)
    End Sub
#End Region

#Region "全开"
    ''' <summary>
    ''' Marks the top ON row and the all-on button red and the OFF row, all-off and stop buttons
    ''' white, then sends command 1 with data 255.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Btn1.ForeColor = Color.Red '窗体上方继电器状态
        Btn2.ForeColor = Color.Red
        Btn3.ForeColor = Color.Red
        Btn4.ForeColor = Color.Red
        Btn5.ForeColor = Color.Red
        Btn6.ForeColor = Color.Red
        Btn7.ForeColor = Color.Red
        Btn8.ForeColor = Color.Red
        Button10.ForeColor = Color.Red
        Btn9.ForeColor = Color.White
        Btn10.ForeColor = Color.White
        Btn11.ForeColor = Color.White
        Btn12.ForeColor = Color.White
        Btn13.ForeColor = Color.White
        Btn14.ForeColor = Color.White
        Btn15.ForeColor = Color.White
        Btn16.ForeColor = Color.White
        Button19.ForeColor = Color.White
        Button11.ForeColor = Color.White


        ' Frame(0) is not set here, so the three-byte frame carries whatever Frame(0) already holds. The
        ' indicators change colour even when the port is closed; only the write is skipped.
        Frame(1) = 1
        ' Frame(2) is left at 255 afterwards, and Button19_Click does not reset it.
        Frame(2) = 255
        If Comm1.IsOpen Then Comm1.Write(Frame, 0, 3)
    End Sub

#End Region

#Region "单路关闭"
    ''' <summary>
    ''' Sends one byte, wb(0) = 1; wb(2) lies outside the one-byte count. No IsOpen check is made.
    ''' </summary>
    Private Sub Btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim wb(2) As Byte
        wb(0) = 1
        wb(2) = 2
        Comm1.Write(wb, 0, 1)
    End Sub
#End Region

#Region "单路巡检"
    ''' <summary>
    ''' Sends one byte, wb(0) = 2, with no IsOpen check.
    ''' </summary>
    Private Sub Btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim wb(2) As Byte
        wb(0) = 2
        wb(2) = 3
        Comm1.Write(wb, 0, 1)
    End Sub
#End Region

#Region "单路停止"
    ''' <summary>
    ''' Sends one byte, wb(0) = 4, with no IsOpen check.
    ''' </summary>
    Private Sub Btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim wb(2) As Byte
        wb(0) = 4
        wb(2) = 5
        Comm1.Write(wb, 0, 1)
    End Sub
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any handler touches the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "全关"
    ''' <summary>
    ''' With the port open it sends the all-off frame and logs it to the settings window; otherwise
    ''' it shows a modal "port not open" prompt in the current language.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        If Comm1.IsOpen Then
            ' Button10 stays disabled until the frame has been sent and logged, or the write has
            ' failed.
            Button10.Enabled = False
            Button19.ForeColor = Color.Red
            Button10.ForeColor = Color.White '全开
            Button11.ForeColor = Color.White '单路停止
            ' Repeats the outer IsOpen test, so its Else side is never reached from here.
            If Comm1.IsOpen Then
                ' Timer8 is stopped and Misses reset before the frame goes out, and the timer is
                ' restarted after. Its count therefore begins again from zero after every all-off.
                Timer8.Stop()
                Misses = 0
                ' Only Frame(1) changes here, so Frame(0) and Frame(2) keep their earlier values. If
                ' Button10_Click was the last to set Frame(2), this frame ends in 255.
                Frame(1) = 7
                ' There is no Catch, so a failing Write still propagates after the Finally block
                ' has restarted Timer8 and re-enabled Button10.
                Try
                    Comm1.Write(Frame, 0, 3)
                    ' Hex does not zero-pad, so with Frame(0) = 11 and Frame(2) = 255 the log line
                    ' reads "Send:B  7  FF".
                    If Combox1.Text = "English" Then
                        shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
                    Else
                        shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
                    End If
                Finally
                    Timer8.Start()
                    Button10.Enabled = True
                End Try
            End If
        Else
            ' The prompt is modal; shezhi loses TopMost so the dialog stays above it.
            If Combox1.Text = "Chinese" Then
                tishi.l1.Text = "~~通讯端口未开启！~~"
                tishi.Button1.Text = "确定"
                tishi.Text = "提示"
                shezhi.TopMost = False
                tishi.TopMost = True
                tishi.ShowDialog()
            Else
                tishi.l1.Text = "~~Communications port is not open!~~"
                tishi.Button1.Text = "Sure"
                tishi.Text = "Tip"
                tishi.TopMost = True
                shezhi.TopMost = False
                tishi.ShowDialog()

            End If
        End If
    End Sub
#End Region

End Class
