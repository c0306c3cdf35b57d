' Controls addressed devices over the serial port Comm1 with three-byte frames (address, command,
' data) built in the shared arrays Frame and Probe, and keeps per-address channel names in the
' Access table cfl. Timer8 polls the selected device with command 3 and turns each bit of the
' status reply into a red/white button pair, counting unanswered polls in Misses. Button10 and
' Btn11 send one-off commands between polls. Choosing an address in ComboBox1 stops Timer8, loads
' that row's address and channel names, sends command 4 and starts Timer2, which reads the reply
' and restarts Timer8. Timer16 steps through addresses, lists the ones that answer in ComboBox2,
' adds missing rows to cfl and rebinds ComboBox1.
Imports System.Data.OleDb

Partial Public Class Mainfrm

    ''' <summary>
    ''' Timer8 is stopped around the write so a status poll cannot overwrite Frame(1) between
    ''' setting and sending. The Finally restarts polling and re-enables Button19 even when Write
    ''' throws. The red colour set here lasts only until the next Timer8 tick recomputes Button10
    ''' from Btn1 to Btn8.
    ''' </summary>
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles Button10.Click
        '全分
        If Comm1.IsOpen = True Then

            Button19.Enabled = False
            Button10.ForeColor = Color.Red
            Button19.ForeColor = Color.White
            Button11.ForeColor = Color.White

            If Comm1.IsOpen = True Then
                Timer8.Stop()
                ' Clearing Misses gives the device a fresh allowance of missed polls after this
                ' command.
                Misses = 0
                ' A frame is address, command, data. Frame(2) is not set here, so it carries whatever
                ' the last frame left, normally 1 from the status poll.
                Frame(1) = 6
                Try
                    Comm1.Write(Frame, 0, 3)
                    ' Both branches log the same three bytes in hex; only the prefix follows the
                    ' language chosen in Combox1.
                    If Combox1.Text = "English" Then
                        shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbNewLine)
                    Else
                        shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbNewLine)
                    End If
                Finally
                    Timer8.Start()

                    Button19.Enabled = True
                End Try
            End If

        Else
            ' The shared tishi dialog reports the closed port. shezhi loses TopMost first so the
            ' modal tip is not placed beneath it.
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

    ''' <summary>
    ''' Sends command 1 with data &amp;H13 to the current address. Unlike Button10, it neither stops
    ''' Timer8 nor resets Misses.
    ''' </summary>
    Private Sub Btn11_Click_1(sender As Object, e As EventArgs) Handles Btn11.Click


        If Comm1.IsOpen = True Then
            ' Frame is shared by every sender, so &H13 stays in Frame(2) until the next frame overwrites
            ' it. Polling keeps running during this write.
            Frame(2) = &H13
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)

            If Combox1.Text = "English" Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbNewLine)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbNewLine)
            End If

        Else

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

    ''' <summary>
    ''' Drops unread serial input, and does nothing while the port is closed.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs)
        If Comm1.IsOpen = True Then
            Comm1.DiscardInBuffer()
        End If
    End Sub

    ''' <summary>
    ''' Each tick sends the status query (command 3, data 1) and waits by counting Spin up to 1001.
    ''' That busy loop is not a timed wait, so its length depends on the CPU.
    ''' </summary>
    Private Sub Timer8_Tick(sender As Object, e As EventArgs) Handles Timer8.Tick
        If Comm1.IsOpen = True Then
            '状态
            Frame(1) = 3
            Frame(2) = 1
            Comm1.Write(Frame, 0, 3)
            Spin = 0
            While (Spin <= 1000)
                Spin += 1
            End While
            ' Only exactly three waiting bytes count as a reply. Two or four bytes count as a miss
            ' and are thrown away at the end of the tick.
            If Comm1.BytesToRead = 3 Then
                Reply(0) = Comm1.ReadByte()
                Reply(1) = Comm1.ReadByte()
                Reply(2) = Comm1.ReadByte()
                ' The reply's second byte echoes the command: 3 carries the status byte, 4 carries
                ' the value shown in Cmbshijian.
                If Reply(1) = 3 Then
                    Label10.Text = Reply(1).ToString
                    Label13.Text = Reply(2).ToString
                    Data = Reply(2)
                    ' Bit 7 down to bit 0 drive the pairs Btn8/Btn16 down to Btn1/Btn9. A set bit
                    ' turns the first button red, a clear bit the second. For Data = &H81, Btn8
                    ' and Btn1 turn red and Btn16 and Btn9 white, while Btn2 to Btn7 turn white
                    ' and Btn10 to Btn15 red. Button11 is forced white in every branch.
                    If (Data And &H80) > 0 Then

                        Btn8.ForeColor = Color.Red
                        Btn16.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn8.ForeColor = Color.White
                        Btn16.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                    If (Data And &H40) > 0 Then

                        Btn7.ForeColor = Color.Red
                        Btn15.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn7.ForeColor = Color.White
                        Btn15.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                    If (Data And &H20) > 0 Then

                        Btn6.ForeColor = Color.Red
                        Btn14.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn6.ForeColor = Color.White
                        Btn14.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                    If (Data And &H10) > 0 Then

                        Btn5.ForeColor = Color.Red
                        Btn13.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn5.ForeColor = Color.White
                        Btn13.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If


                    If (Data And &H8) > 0 Then

                        Btn4.ForeColor = Color.Red
                        Btn12.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn4.ForeColor = Color.White
                        Btn12.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                    If (Data And &H4) > 0 Then

                        Btn3.ForeColor = Color.Red
                        Btn11.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn3.ForeColor = Color.White
                        Btn11.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                    If (Data And &H2) > 0 Then

                        Btn2.ForeColor = Color.Red
                        Btn10.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else

                        Btn2.ForeColor = Color.White
                        Btn10.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                    If (Data And &H1) > 0 Then

                        Btn1.ForeColor = Color.Red
                        Btn9.ForeColor = Color.White
                        Button11.ForeColor = Color.White
                    Else


                        Btn1.ForeColor = Color.White
                        Btn9.ForeColor = Color.Red
                        Button11.ForeColor = Color.White
                    End If

                ElseIf Reply(1) = 4 Then
                    Label11.Text = Reply(2)
                    shezhi.Cmbshijian.Text = Label11.Text '时间隔
                End If

            Else
                Misses += 1

            End If

            ' Emptying the input buffer every tick keeps a late or extra reply from being taken as
            ' the answer to the next poll.
            Comm1.DiscardInBuffer()
        End If
        ' Misses is cleared by Timer1 and by Button10, so this fires after more than 30 misses
        ' between resets.
        If Misses > 30 Then
            Misses = 0
            Timer8.Stop()
            ' Hiding Form2 ends its search dialog through Form2_VisibleChanged. VB's Or does not
            ' short-circuit, so the Chinese and English boxes both appear one after the other.
            ' Polling stays stopped until they return and Timer8 is started again.
            Form2.Hide()
            If MessageBox.Show("此设备没连上，请手动连接！", "错误", MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Or MessageBox.Show("This device is not connected，Manually Connect!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                Timer8.Start()
            End If

        End If

        ' These checks run every tick, even with the port closed, and read only the button
        ' colours. Button10 is red only when all eight status bits are set (Data = &HFF). Button19
        ' is red only when Data = 0.
        If Btn1.ForeColor = Color.Red And Btn2.ForeColor = Color.Red And Btn3.ForeColor = Color.Red And Btn4.ForeColor = Color.Red And Btn5.ForeColor = Color.Red And Btn6.ForeColor = Color.Red And Btn7.ForeColor = Color.Red And Btn8.ForeColor = Color.Red Then
            Button10.ForeColor = Color.Red
        Else
            Button10.ForeColor = Color.White
        End If

        If Btn9.ForeColor = Color.Red And Btn10.ForeColor = Color.Red And Btn11.ForeColor = Color.Red And Btn12.ForeColor = Color.Red And Btn13.ForeColor = Color.Red And Btn14.ForeColor = Color.Red And Btn15.ForeColor = Color.Red And Btn16.ForeColor = Color.Red Then
            Button19.ForeColor = Color.Red
        Else
            Button19.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Polling stays stopped from here until Timer2 restarts Timer8.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Timer8.Stop()

        Label7.Text = ComboBox1.Text

        If Comm1.IsOpen = True Then
            Comm1.DiscardInBuffer()
        End If

        '和数据库连接
        strConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=cfl.mdb"
        Dim Conn As New OleDbConnection(strConn.ConnectionString)
        ' sqlStr only seeds the command; its text is replaced before it runs.
        Dim Cmd As New OleDbCommand(sqlStr, Conn)

        Dim reader As OleDbDataReader

        Conn.Open()
        Cmd.CommandText = "SELECT * from cfl where ID=@ID"
        Cmd.Connection = Conn
        ' OleDb binds parameters by position, so the name @ID is only a placeholder.
        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ID", ComboBox1.Text))
        reader = Cmd.ExecuteReader

        While reader.Read
            ' Column 0 becomes the device address in Frame(0) for every later frame. The Byte
            ' conversion throws for text that is not a number from 0 to 255.
            Frame(0) = CType(reader(0).ToString, Byte)
            ' Columns 1 to 8 fill Button2 to Button9. The stored default names 通道N are shown as
            ' "Channel N" in English, and any other name is shown as stored.
            If reader(1).ToString = "通道1" Then
                If Combox1.Text = "Chinese" Then
                    Button2.Text = "通道1"
                Else
                    Button2.Text = "Channel 1"
                End If

            Else
                Button2.Text = reader(1).ToString

            End If

            If reader(2).ToString = "通道2" Then
                If Combox1.Text = "Chinese" Then
                    Button3.Text = "通道2"
                Else
                    Button3.Text = "Channel 2"
                End If

            Else
                Button3.Text = reader(2).ToString

            End If

            If reader(3).ToString = "通道3" Then
                If Combox1.Text = "Chinese" Then
                    Button4.Text = "通道3"
                Else
                    Button4.Text = "Channel 3"
                End If

            Else
                Button4.Text = reader(3).ToString

            End If

            If reader(4).ToString = "通道4" Then
                If Combox1.Text = "Chinese" Then
                    Button5.Text = "通道4"
                Else
                    Button5.Text = "Channel 4"
                End If

            Else
                Button5.Text = reader(4).ToString

            End If

            If reader(5).ToString = "通道5" Then

                If Combox1.Text = "Chinese" Then
                    Button6.Text = "通道5"
                Else
                    Button6.Text = "Channel 5"
                End If
            Else
                Button6.Text = reader(5).ToString

            End If

            If reader(6).ToString = "通道6" Then
                If Combox1.Text = "Chinese" Then
                    Button7.Text = "通道6"
                Else
                    Button7.Text = "Channel 6"
                End If

            Else
                Button7.Text = reader(6).ToString

            End If

            If reader(7).ToString = "通道7" Then
                If Combox1.Text = "Chinese" Then
                    Button8.Text = "通道7"
                Else
                    Button8.Text = "Channel 7"
                End If

            Else
                Button8.Text = reader(7).ToString

            End If

            If reader(8).ToString = "通道8" Then
                If Combox1.Text = "Chinese" Then
                    Button9.Text = "通道8"
                Else
                    Button9.Text = "Channel 8"
                End If

            Else
                Button9.Text = reader(8).ToString

            End If

            ' Timer2 starts only when at least one row matched. Since Timer2 is what restarts
            ' Timer8, polling resumes only in that case.
            Timer2.Start()
        End While
        reader.Close()
        Conn.Close()


        ' After the names load, command 4 with data 1 goes to the new address, and Timer2 reads
        ' its reply.
        If Comm1.IsOpen = True Then
            Frame(1) = 4
            Frame(2) = 1
            If Comm1.IsOpen = True Then
                Spin = 0
                While (Spin <= 1000)
                    Spin += 1
                End While

                Comm1.Write(Frame, 0, 3)
                ' This log line has no prefix and no line break, unlike the button logs.
                shezhi.Txtshuchu.Text = shezhi.Txtshuchu.Text & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each tick probes one address with the status command and waits 2001 counts. Three or more
    ''' waiting bytes count as an answer.
    ''' </summary>
    Private Sub Timer16_Tick(sender As Object, e As EventArgs) Handles Timer16.Tick
        If Comm1.IsOpen = True Then

            ' Addresses 11 to 255 are probed. At 256 the scan ends and ScanAddress is set to 10, so the
            ' increment below starts the next scan at 11.
            If ScanAddress >= 11 And ScanAddress <= 255 Then
                ' The bound keeps the assignment inside Byte range. At ScanAddress 256, Probe(0)
                ' keeps 255 from the previous tick, so that address is probed a second time.
                Probe(0) = ScanAddress

            End If
            Probe(1) = 3
            Probe(2) = 1
            Comm1.Write(Probe, 0, 3)
            Spin = 0
            While (Spin <= 2000)
                Spin += 1
            End While
            If Comm1.BytesToRead >= 3 Then
                ' The list gets ScanAddress - 1; for example, an answer while ScanAddress is 11
                ' adds 10.
                ComboBox2.Items.Add(ScanAddress - 1)
            End If
            Comm1.DiscardInBuffer()
        End If
        If ScanAddress >= 256 Then
            Timer16.Stop()
            ' Hiding Form2 closes the search dialog before the result tip is shown.
            Form2.Hide()
            If ComboBox2.Items.Count <= 0 Then
                If Combox1.Text = "Chinese" Then
                    tishi.l1.Text = "~~无设备连接！~~"
                    tishi.Button1.Text = "确定"
                    tishi.Text = "提示"
                    tishi.TopMost = True
                    tishi.ShowDialog()
                Else
                    tishi.l1.Text = "~~No device is connected!~~"
                    tishi.Button1.Text = "Sure"
                    tishi.Text = "Tip"
                    tishi.TopMost = True
                    tishi.ShowDialog()

                End If
            Else
                If Combox1.Text = "Chinese" Then
                    tishi.l1.Text = "~~扫描结束！~~"
                    tishi.Button1.Text = "确定"
                    tishi.Text = "提示"
                    tishi.TopMost = True
                    tishi.ShowDialog()
                Else
                    tishi.l1.Text = "~~Scanning is end!~~"
                    tishi.Button1.Text = "Sure"
                    tishi.Text = "Tip"
                    tishi.TopMost = True
                    tishi.ShowDialog()
                End If

                ' For each found ID, selecting it in ComboBox2 supplies its Text for the query,
                ' and a row of default names is inserted when none exists. A Byte index is enough,
                ' because the scan adds at most 246 entries.
                Dim ComboBox2Index As Byte = 0
                Dim Conn As New OleDbConnection(strConn.ConnectionString)
                Dim Cmd As New OleDbCommand(sqlStr, Conn)

                While ComboBox2Index < ComboBox2.Items.Count
                    Conn.Open()
                    ComboBox2.SelectedIndex = ComboBox2Index
                    Cmd.CommandText = "SELECT * from cfl where ID=@ID"
                    ' Cmd is reused for every ID, so old parameters must go. @ID is added first
                    ' and C1 to C8 after it, which keeps the positional order matching the
                    ' insert's value list.
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ID", ComboBox2.Text))
                    ComboBox2Index += 1
                    Dim reader As OleDbDataReader
                    reader = Cmd.ExecuteReader()
                    If reader.Read() Then
                        reader.Close()
                    Else
                        reader.Close()
                        Cmd.CommandText = "insert into cfl (ID,C1,C2,C3,C4,C5,C6,C7,C8) values (@ID,@C1,@C2,@C3,@C4,@C5,@C6,@C7,@C8)"
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C1", "通道1"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C2", "通道2"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C3", "通道3"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C4", "通道4"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C5", "通道5"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C6", "通道6"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C7", "通道7"))
                        Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@C8", "通道8"))
                        Cmd.ExecuteNonQuery()
                    End If
                    Conn.Close()
                End While

                ' sqlStr keeps this ordered ID query after the scan, so later commands built from
                ' sqlStr start from it.
                sqlStr = "SELECT ID from cfl ORDER BY ID ASC "

                '数据库查询
                Dim cn As OleDbConnection
                Dim cm As OleDbCommand
                Dim ad As OleDbDataAdapter
                Dim dt As DataSet
                cn = New OleDbConnection(strConn.ConnectionString)
                cm = New OleDbCommand(sqlStr, cn)
                ad = New OleDbDataAdapter()
                cn.Open()
                ad.SelectCommand = cm
                dt = New DataSet()
                ad.Fill(dt, "cfl")
                ' Binding a new source can move the selection and so run
                ' ComboBox1_SelectedIndexChanged, which loads the selected device.
                ComboBox1.DataSource = dt.Tables("cfl")
                '把查询的结果添加到comboBox1中显示出来
                ComboBox1.DisplayMember = "ID"
                cn.Close()
            End If
            ' Set to 10 so the increment below makes the next scan begin at 11.
            ScanAddress = 10
        End If
        ScanAddress += 1
        If Comm1.IsOpen = True Then
            Comm1.DiscardInBuffer()
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' This periodic reset makes Misses count the misses within one Timer1 interval.
        Misses = 0
    End Sub

    ''' <summary>
    ''' Works as a one-shot handoff: it reads the reply to command 4 sent by
    ''' ComboBox1_SelectedIndexChanged, then stops itself and restarts polling.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Received has four elements and is zeroed on every tick. Without exactly three waiting
        ' bytes, Received(1) stays 0 and neither branch runs, but Timer8 still restarts.
        Dim Received(3) As Byte
        If Comm1.IsOpen = True Then

            If Comm1.BytesToRead = 3 Then
                Received(0) = Comm1.ReadByte()
                Received(1) = Comm1.ReadByte()
                Received(2) = Comm1.ReadByte()
            End If
            Comm1.DiscardInBuffer()
            If Received(1) = 3 Then
                shezhi.Txtshuchu.Text = shezhi.Txtshuchu.Text & "  " & Hex(Received(0)) & "  " & Hex(Received(1)) & "  " & Hex(Received(2)) & vbNewLine

            ElseIf Received(1) = 4 Then
                Label11.Text = Received(2).ToString
                shezhi.Txtshuchu.Text = shezhi.Txtshuchu.Text & "  " & Hex(Received(0)) & "  " & Hex(Received(1)) & "  " & Hex(Received(2)) & vbNewLine
                shezhi.Cmbshijian.Text = Label11.Text '时间隔

            End If

        End If
        Timer2.Stop()
        Timer8.Start()
    End Sub


End Class
