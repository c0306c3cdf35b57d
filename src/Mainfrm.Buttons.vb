' Handles the main form's buttons that send short command frames over the serial port Comm1 and
' drive the settings form shezhi, the tip dialog tishi and Form2. Most senders fill Frame(1) and
' Frame(2), write the first three bytes of the shared Frame array, and echo them in hex to
' shezhi.Txtshuchu. Among these handlers only Button12_Click assigns Frame(0), so every other
' frame repeats whatever first byte is already there. When Comm1 is closed, the handlers fill
' tishi with a Chinese or English warning, chosen by Combox1, and show it modally. Button12,
' Button13 and Button14 also stop Timer8, start Timer2 or Timer16, and keep one of four buttons
' red and the rest white.
Partial Public Class Mainfrm

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Btn5 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Btn13 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Language choice read by the handlers below: Button1_Click tests SelectedIndex = 1 for
    ''' English, while the rest compare Text with "English" or "Chinese".
    ''' </summary>
    Friend WithEvents Combox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Stopped by the Button12, Button13 and Button14 handlers; none of the handlers here start it
    ''' again.
    ''' </summary>
    Friend WithEvents Timer8 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Started only by Button14_Click, just before Form2 opens.
    ''' </summary>
    Friend WithEvents Timer16 As System.Windows.Forms.Timer
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Started by Button12_Click_1 and Button13_Click whether or not the port is open.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Opens shezhi and sends 4, 1 in Frame(1) and Frame(2), then relabels every tab, label and
    ''' button on shezhi in the chosen language.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        shezhi.Show()
        shezhi.Activate()
        ' Button1 turns red here, and no handler in this class sets it back.
        Button1.ForeColor = Color.Red
        Frame(1) = 4
        Frame(2) = 1
        ' A closed port skips the frame silently: no log line and no tip, but shezhi still opens
        ' and is relabelled.
        If Comm1.IsOpen = True Then
            Comm1.Write(Frame, 0, 3)
        End If
        ' SelectedIndex 1 picks the English labels; any other index, including -1 with nothing
        ' selected, falls to the Chinese ones.
        If Combox1.SelectedIndex = 1 Then
            shezhi.TabPage1.Text = "Com"
            shezhi.TabPage2.Text = "Display"
            shezhi.TabPage3.Text = "Address"
            shezhi.TabPage4.Text = "Time"
            shezhi.TabPage5.Text = "Derice Name"
            shezhi.TabPage6.Text = "Notes"


            shezhi.Label1.Text = "Serial No:"
            shezhi.Label2.Text = "Baud rate:"
            shezhi.Label3.Text = "Data bit:"
            shezhi.Label4.Text = "Stop bit:"
            shezhi.Label5.Text = "Parity:"
            shezhi.BtnOK.Text = "OK"
            shezhi.BtnCancel.Text = "Cancel"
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

        Else
            shezhi.TabPage1.Text = "串口设置"
            shezhi.TabPage2.Text = "串口监视"
            shezhi.TabPage3.Text = "地址设置"
            shezhi.TabPage4.Text = "时间设置"
            shezhi.TabPage5.Text = "设备名称"
            shezhi.TabPage6.Text = "备注"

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

        End If
        ' Runs after the labels on every open, so shezhi's time box always takes the current
        ' Label11 text and overrides whatever it held.
        shezhi.Cmbshijian.Text = Label11.Text
    End Sub

    Private Sub Mainfrm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub

    ''' <summary>
    ''' Sends the single byte 6, because a count of 1 at offset 0 takes only bytedata(0).
    ''' </summary>
    Private Sub Btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bytedata(2) As Byte
        bytedata(0) = 6
        bytedata(2) = 7
        Comm1.Write(bytedata, 0, 1)
    End Sub

    ''' <summary>
    ''' Same pattern as Btn3_Click, sending the single byte 7.
    ''' </summary>
    Private Sub Btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bytedata(2) As Byte
        bytedata(0) = 7
        bytedata(2) = 8
        Comm1.Write(bytedata, 0, 1)
    End Sub

    ''' <summary>
    ''' Same pattern as Btn3_Click, sending the single byte 8.
    ''' </summary>
    Private Sub Btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bytedata(2) As Byte
        bytedata(0) = 8
        bytedata(2) = 9
        Comm1.Write(bytedata, 0, 1)
    End Sub

    Private Sub Btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(1)
    End Sub

    Private Sub Btn16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(2)
    End Sub

    Private Sub Btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(3)
    End Sub

    Private Sub Btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(4)
    End Sub

    Private Sub Btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(5)
    End Sub

    Private Sub Btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(6)
    End Sub

    Private Sub Btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comm1.Write(7)
    End Sub


    ''' <summary>
    ''' Highlights Btn13 in red and resets Btn5, Button10 and Button11 to white before writing 8.
    ''' </summary>
    Private Sub Btn13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Btn5.ForeColor = Color.White
        Btn13.ForeColor = Color.Red
        Button11.ForeColor = Color.White
        Button10.ForeColor = Color.White
        Comm1.Write(8)
    End Sub

    Private Sub Btn9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn9.Click
        ' Frame(1) and Frame(2) change only when the port is open, so a closed port leaves the
        ' shared frame as the previous command set it.
        If Comm1.IsOpen = True Then
            Frame(2) = &H11
            Frame(1) = 1
            ' The write comes before the log line, so if Write throws, no "Send:" entry is added.
            Comm1.Write(Frame, 0, 3)
            ' The prefix is English only for the exact text "English"; anything else, including
            ' "Chinese" or an empty box, logs "发送:".
            If Combox1.Text = "English" Then
                ' Hex gives no leading zero, so with Frame(1) = 1 and Frame(2) = &H11 the line ends "1
                ' 11", not "01  11".
                shezhi.Txtshuchu.AppendText("Send:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
            End If

        Else
            ' Here the test is reversed: only "Chinese" gets the Chinese tip, so an unexpected
            ' Combox1 text gives a Chinese log prefix but an English warning.
            If Combox1.Text = "Chinese" Then
                tishi.l1.Text = "~~通讯端口未开启！~~"
                tishi.Button1.Text = "确定"
                tishi.Text = "提示"
                ' shezhi loses TopMost before the modal tip opens so the tip is not left
                ' underneath it, and it stays off afterwards. ShowDialog blocks until the tip is
                ' closed.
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
    ''' Fills 1, 1 like Btn1_Click_2, but neither logs nor warns when the port is closed.
    ''' </summary>
    Private Sub Btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Frame(1) = 1
        Frame(2) = 1
        If Comm1.IsOpen = True Then
            Comm1.Write(Frame, 0, 3)
        End If
    End Sub

    Private Sub Btn2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        If Comm1.IsOpen = True Then
            ' This handler sends 2 in Frame(2). Btn9 sends &H11, Btn10 sends &H12, and all three set
            ' Frame(1) to 1.
            Frame(2) = &H2
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If Combox1.Text = "English" Then
                shezhi.Txtshuchu.AppendText("Send:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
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
    ''' Same flow as Btn9 and Btn2, sending &amp;H12, which the log shows as "12".
    ''' </summary>
    Private Sub Btn10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn10.Click
        If Comm1.IsOpen = True Then
            Frame(2) = &H12
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If Combox1.Text = "English" Then
                shezhi.Txtshuchu.AppendText("Send:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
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
    ''' Sends 8, 1 in Frame(1) and Frame(2), leaves Frame(0) unchanged, and logs the three bytes.
    ''' </summary>
    Private Sub Button11_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' The outer check decides between sending and warning, so Button11 turns red only when the
        ' port is open.
        If Comm1.IsOpen = True Then
            Button11.ForeColor = Color.Red
            Button10.ForeColor = Color.White
            Button19.ForeColor = Color.White
            ' Hex gives "8" for this byte, so the log line reads Frame(0) followed by "8  1".
            Frame(1) = &H8
            Frame(2) = 1
            If Comm1.IsOpen = True Then
                Comm1.Write(Frame, 0, 3)
                If Combox1.Text = "English" Then
                    shezhi.Txtshuchu.AppendText("Send:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
                Else
                    shezhi.Txtshuchu.AppendText("发送:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
                End If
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

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The text box string converts implicitly to Byte: "12" stores 12, while non-numeric text
        ' or a number above 255 raises an exception before anything is written.
        Frame(0) = shezhi.TextBox1.Text
        Frame(1) = 1
        Frame(2) = &H15
        ' Frame(0) set here becomes the first byte of every later frame the other handlers send,
        ' until this runs again.
        Comm1.Write(Frame, 0, 3)
    End Sub

    ''' <summary>
    ''' Selects the Button13 mode. When the port is open it stops Timer8, clears received input and
    ''' shows shezhi's second tab; it then starts Timer2 and sends 3, 1.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Button14.ForeColor = Color.White
        Button15.ForeColor = Color.White
        Button12.ForeColor = Color.White
        Button13.ForeColor = Color.Red
        Timer8.Stop()
        If Comm1.IsOpen = True Then
            ' Drops bytes already received but not yet read, so what the monitor tab shows next
            ' comes after this click.
            Comm1.DiscardInBuffer()
            shezhi.Show()
            shezhi.TabControl1.SelectedIndex = 1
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
        ' Timer2 starts and these colours apply whether or not the port is open. They keep the red
        ' set on Button13 at the top.
        Timer2.Start()
        Button15.ForeColor = Color.White
        Button14.ForeColor = Color.White
        Button13.ForeColor = Color.Red
        Button12.ForeColor = Color.White

        ' Button13 sends 3, 1 where Button12 sends 4, 1. Frame(0) is left as it stands.
        Frame(1) = 3
        Frame(2) = 1

        If Comm1.IsOpen = True Then
            ' Spin counts from 0 to 2001 and does nothing else, giving a pause before the write
            ' whose length depends on processor speed. Spin is shared, so it holds 2001
            ' afterwards.
            Spin = 0
            While Spin <= 2000
                Spin = Spin + 1
            End While
            Comm1.Write(Frame, 0, 3)
            ' Unlike the "Send:" lines, this appends bare hex with no prefix or newline: with
            ' Frame(0) = 0 the text gains "0  3  1", and the next entry runs straight on from it.
            shezhi.Txtshuchu.Text = shezhi.Txtshuchu.Text + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2))

        End If
    End Sub

    ''' <summary>
    ''' Mirrors Button13_Click for the Button12 mode and sends 4, 1. The colour block runs twice,
    ''' before and after the send, and ends with Button12 red.
    ''' </summary>
    Private Sub Button12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Timer8.Stop()
        If Comm1.IsOpen = True Then
            Comm1.DiscardInBuffer()
            shezhi.Show()
            shezhi.TabControl1.SelectedIndex = 1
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
        Timer2.Start()
        Button15.ForeColor = Color.White
        Button14.ForeColor = Color.White
        Button13.ForeColor = Color.White
        Button12.ForeColor = Color.Red

        Frame(1) = 4
        Frame(2) = 1

        If Comm1.IsOpen = True Then
            Spin = 0
            While Spin <= 2000
                Spin = Spin + 1
            End While
            Comm1.Write(Frame, 0, 3)
            ' Example: with Frame(0) = &H1F the monitor text gains "1F  4  1", with no separator
            ' from what came before.
            shezhi.Txtshuchu.Text = shezhi.Txtshuchu.Text + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2))

        End If
        Button12.ForeColor = Color.Red
        Button14.ForeColor = Color.White
        Button13.ForeColor = Color.White
        Button15.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' When the port is open, clears input and ComboBox2, swaps Timer8 for Timer16 and opens Form2
    ''' modally. The handler returns only after Form2 closes, but Timer16 keeps ticking in the
    ''' dialog's message loop.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Button14.ForeColor = Color.Red
        Button15.ForeColor = Color.White
        Button13.ForeColor = Color.White
        Button12.ForeColor = Color.White
        If Comm1.IsOpen = True Then
            Comm1.DiscardInBuffer()
            ' Emptied before Timer16 starts, so it holds only items added from this click on.
            ComboBox2.Items.Clear()
            Timer8.Stop()
            Timer16.Start()
            shezhi.TopMost = False
            Form2.TopMost = True
            Form2.ShowDialog()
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

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Clears the whole monitor log on shezhi, both the "Send:" lines and the bare hex entries.
        shezhi.Txtshuchu.Text = ""
    End Sub

    ''' <summary>
    ''' Sends the single byte 5, taking only bytedata(0).
    ''' </summary>
    Private Sub Btn1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bytedata(2) As Byte
        bytedata(0) = 5
        bytedata(2) = 6
        Comm1.Write(bytedata, 0, 1)

    End Sub

    ''' <summary>
    ''' Sends 1, 1 in Frame(1) and Frame(2) and logs the three bytes, or warns when the port is closed.
    ''' </summary>
    Private Sub Btn1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click

        ' Same send-then-log flow as Btn9 and Btn2. Setting Frame(2) before Frame(1) changes
        ' nothing, since both go out in the same write.
        If Comm1.IsOpen = True Then

            Frame(2) = 1
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If Combox1.Text = "English" Then
                shezhi.Txtshuchu.AppendText("Send:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" + Hex(Frame(0)) + "  " + Hex(Frame(1)) + "  " + Hex(Frame(2)) + vbCrLf)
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

End Class
