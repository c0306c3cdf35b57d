Partial Public Class Mainfrm

    ''' <summary>
    ''' Sends command byte 3 with Frame(1) = 1. Every channel button repeats this pattern; only the
    ''' value put into Frame(2) changes.
    ''' </summary>
    Private Sub Btn3_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn3.Click
        ' SerialPort.Write throws InvalidOperationException on a closed port, so the send happens
        ' only after this check.
        If (Comm1.IsOpen = True) Then
            ' Frame is shared by every button, and Frame(0) is never set in these handlers. Each
            ' frame carries whatever Frame(0) already holds; only Frame(1) and Frame(2) are
            ' overwritten before the write.
            Frame(2) = 3
            ' Setting Frame(2) before Frame(1) has no effect on what is sent, because the write
            ' reads both only after they are stored. Frame(1) is 1 in every handler of this file.
            Frame(1) = 1
            ' Writes exactly the first three elements, so Frame must hold at least three.
            Comm1.Write(Frame, 0, 3)
            ' This is an exact comparison, so any Combox1 text other than "English", empty
            ' included, falls through to the Chinese log line.
            If (Combox1.Text = "English") Then
                ' The log is built from Frame after the write, so it shows the bytes just sent. Hex
                ' does not pad: Frame(1) = 1 logs as "1", not "01".
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                ' If Write throws, the exception leaves the handler before either AppendText runs,
                ' so nothing is logged for a failed send.
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            ' Here the test is for "Chinese", not "English", so text that is neither gives a
            ' Chinese log line but an English warning.
            If (Combox1.Text = "Chinese") Then
                ' tishi is one reused form, so each branch sets the label, button and caption
                ' together. Skipping one would leave text from the previous language.
                tishi.l1.Text = "~~通讯端口未开启！~~"
                tishi.Button1.Text = "确定"
                tishi.Text = "提示"
                ' The settings window stops being topmost so the dialog is not hidden behind it.
                ' ShowDialog then blocks until the dialog is closed.
                shezhi.TopMost = False
                tishi.TopMost = True
                ' Nothing in this handler sets shezhi.TopMost back to True after the dialog
                ' closes, so shezhi stays non-topmost from then on.
                tishi.ShowDialog()
            Else
                tishi.l1.Text = "~~Communications port is not open!~~"
                tishi.Button1.Text = "Sure"
                tishi.Text = "Tip"
                ' Reaches the same state as the Chinese branch. The order of these two assignments
                ' does not matter, because both are set before ShowDialog.
                tishi.TopMost = True
                shezhi.TopMost = False
                ' Once the dialog closes the handler simply ends. The frame is not sent later, so
                ' the button has to be pressed again after the port is opened.
                tishi.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends command byte 4, logged as "4".
    ''' </summary>
    Private Sub Btn4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn4.Click
        If (Comm1.IsOpen = True) Then
            ' 4 is the low member of a pair. Btn12 sends 20, which is 4 + 16, so their hex log
            ' lines differ only by the leading "1": "4" against "14".
            Frame(2) = 4
            Frame(1) = 1
            ' Frame(0) holds whatever was last stored there, so two presses of this button can
            ' send different first bytes if Frame(0) has changed in between.
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                ' The log lives in shezhi's Txtshuchu, so it grows whether or not that window is
                ' on screen. Button15_Click empties it.
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
                tishi.l1.Text = "~~通讯端口未开启！~~"
                tishi.Button1.Text = "确定"
                tishi.Text = "提示"
                shezhi.TopMost = False
                tishi.TopMost = True
                ' The same three texts are written on every press, so switching Combox1 between
                ' presses changes the language of the next warning.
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
    ''' Sends command byte 20 in decimal, logged as "14" because Hex prints base 16.
    ''' </summary>
    Private Sub Btn12_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn12.Click
        If (Comm1.IsOpen = True) Then
            ' 20 is &H14. If Frame(0) held 11, the English log line would read "Send:B  1  14".
            Frame(2) = 20
            Frame(1) = 1
            ' Write returns before anything is logged, so a log line appears only for a write that
            ' completed without an exception.
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 5, logged as "5".
    ''' </summary>
    Private Sub Btn5_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn5.Click
        If (Comm1.IsOpen = True) Then
            ' Btn13 sends the paired value 5 + 16 = 21.
            Frame(2) = 5
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                ' In the Chinese line only the prefix differs. The three hex fields are built the
                ' same way as in the English line.
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 21, logged as "15".
    ''' </summary>
    Private Sub Btn13_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn13.Click
        If (Comm1.IsOpen = True) Then
            ' 21 is &H15, the same value Button12_Click stores in Frame(2), although that handler
            ' also sets Frame(0) from shezhi.TextBox1 first.
            Frame(2) = 21
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 6, logged as "6".
    ''' </summary>
    Private Sub Btn6_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn6.Click
        If (Comm1.IsOpen = True) Then
            ' Btn14 sends the paired value 6 + 16 = 22.
            Frame(2) = 6
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 22, logged as "16".
    ''' </summary>
    Private Sub Btn14_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn14.Click
        If (Comm1.IsOpen = True) Then
            ' 22 is &H16, so with Frame(0) = 11 the Chinese log would read "发送:B  1  16".
            Frame(2) = 22
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
                tishi.l1.Text = "~~通讯端口未开启！~~"
                tishi.Button1.Text = "确定"
                tishi.Text = "提示"
                shezhi.TopMost = False
                tishi.TopMost = True
                tishi.ShowDialog()
            Else
                tishi.l1.Text = "~~Communications port is not open!~~"
                ' These English strings match the ones in every other warning branch, so changing
                ' the wording means editing each copy.
                tishi.Button1.Text = "Sure"
                tishi.Text = "Tip"
                tishi.TopMost = True
                shezhi.TopMost = False
                tishi.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends command byte 7, logged as "7".
    ''' </summary>
    Private Sub Btn7_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn7.Click
        If (Comm1.IsOpen = True) Then
            ' Btn15 sends the paired value 7 + 16 = 23.
            Frame(2) = 7
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 23, logged as "17".
    ''' </summary>
    Private Sub Btn15_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn15.Click
        If (Comm1.IsOpen = True) Then
            ' 23 is &H17. Like the other paired values it logs as two hex digits, while 3 to 8 log
            ' as one.
            Frame(2) = 23
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 8, logged as "8".
    ''' </summary>
    Private Sub Btn8_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn8.Click
        If (Comm1.IsOpen = True) Then
            ' Button11_Click_2 also uses 8, but in Frame(1) with Frame(2) = 1. Here the places are
            ' swapped, so the frame carries 1 then 8 after Frame(0).
            Frame(2) = 8
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            If (Combox1.Text = "Chinese") Then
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
    ''' Sends command byte 24, logged as "18".
    ''' </summary>
    Private Sub Btn16_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn16.Click
        If (Comm1.IsOpen = True) Then
            ' 24 is 8 + 16 = &H18, the largest value any handler in this file puts in Frame(2).
            Frame(2) = 24
            Frame(1) = 1
            Comm1.Write(Frame, 0, 3)
            If (Combox1.Text = "English") Then
                shezhi.Txtshuchu.AppendText("Send:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            Else
                shezhi.Txtshuchu.AppendText("发送:" & Hex(Frame(0)) & "  " & Hex(Frame(1)) & "  " & Hex(Frame(2)) & vbCrLf)
            End If
        Else
            ' The warning path leaves Frame untouched, so a press with the port closed changes
            ' nothing that the next send uses.
            If (Combox1.Text = "Chinese") Then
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
                ' tishi keeps TopMost = True after it closes. Each warning branch sets it again
                ' before showing the dialog, so the order of presses does not affect it.
                tishi.ShowDialog()
            End If
        End If
    End Sub

End Class
