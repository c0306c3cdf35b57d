Imports System.Data.OleDb
Imports System.IO.Ports

Public Class shezhi

    Private Sub shezhi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The machine's ports are offered; any other port name can still be typed.
        Cmbchuankou.Items.AddRange(SerialPort.GetPortNames())
    End Sub

    ''' <summary>
    ''' Shows text on a prompt (tishi or tishi1) in the language Mainfrm's Combox1 holds, above this
    ''' window.
    ''' </summary>
    Private Sub Tip(ByVal box As Form, ByVal chinese As String, ByVal english As String)
        If Mainfrm.Combox1.Text = "Chinese" Then
            box.Controls("l1").Text = chinese
            box.Controls("Button1").Text = "确定"
            box.Text = "提示"
        Else
            box.Controls("l1").Text = english
            box.Controls("Button1").Text = "Sure"
            box.Text = "Tip"
        End If
        Me.TopMost = False
        box.TopMost = True
        box.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends address, command, data through Mainfrm's frame and logs it, as the main window's
    ''' buttons do; with the port closed it shows the "port is not open" prompt instead.
    ''' </summary>
    Private Sub Send(ByVal address As Byte, ByVal command As Byte, ByVal data As Byte)
        If Mainfrm.Comm1.IsOpen = False Then
            Tip(tishi, "~~通讯端口未开启！~~", "~~Communications port is not open!~~")
            Return
        End If
        Mainfrm.Frame(0) = address
        Mainfrm.Frame(1) = command
        Mainfrm.Frame(2) = data
        Mainfrm.Comm1.Write(Mainfrm.Frame, 0, 3)
        If Mainfrm.Combox1.Text = "English" Then
            Txtshuchu.AppendText("Send:" & Hex(Mainfrm.Frame(0)) & "  " & Hex(Mainfrm.Frame(1)) & "  " & Hex(Mainfrm.Frame(2)) & vbCrLf)
        Else
            Txtshuchu.AppendText("发送:" & Hex(Mainfrm.Frame(0)) & "  " & Hex(Mainfrm.Frame(1)) & "  " & Hex(Mainfrm.Frame(2)) & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Runs one statement on cfl with its values bound in order.
    ''' </summary>
    Private Sub Store(ByVal sql As String, ByVal ParamArray values() As String)
        Dim conn As New OleDbConnection(Mainfrm.strConn.ConnectionString)
        Dim cmd As New OleDbCommand(sql, conn)
        For Each value As String In values
            cmd.Parameters.Add(New OleDbParameter("@" & cmd.Parameters.Count, value))
        Next
        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Binds Mainfrm's device list again to the stored IDs, as Timer16 does after a scan.
    ''' </summary>
    Private Sub Rebind()
        Dim conn As New OleDbConnection(Mainfrm.strConn.ConnectionString)
        Dim adp As New OleDbDataAdapter
        Dim data As New DataSet
        adp.SelectCommand = New OleDbCommand("SELECT ID from cfl ORDER BY ID ASC ", conn)
        conn.Open()
        adp.Fill(data, "cfl")
        conn.Close()
        Mainfrm.ComboBox1.DataSource = data.Tables("cfl")
        Mainfrm.ComboBox1.DisplayMember = "ID"
    End Sub

    ''' <summary>Opens Mainfrm's port on the chosen or typed port name at the chosen baud rate.</summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If Mainfrm.Comm1.IsOpen Then Mainfrm.Comm1.Close()
            Mainfrm.Comm1.PortName = Cmbchuankou.Text
            Mainfrm.Comm1.BaudRate = Cmbbotelv.Text
            Mainfrm.Comm1.Open()
        Catch ex As Exception
            Tip(tishi1, "~~串口打开失败！~~", "~~The serial port cannot be opened!~~")
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click, Btn3.Click, Button5.Click, Button8.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Gives the unit at the former address the new one (command 2). The main window's address byte
    ''' is kept.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim former, address As Integer
        If Not Integer.TryParse(TxtInput.Text, former) OrElse Not Integer.TryParse(TextBox1.Text, address) OrElse former < 11 OrElse former > 255 OrElse address < 11 OrElse address > 255 Then
            Tip(tishi1, "~~地址须在11-255之间！~~", "~~The address must be 11-255!~~")
            Return
        End If
        Dim shown As Byte = Mainfrm.Frame(0)
        Send(former, 2, address)
        Mainfrm.Frame(0) = shown
    End Sub

    ''' <summary>Gives the unit shown its all-on interval in seconds (command 5).</summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Send(Mainfrm.Frame(0), 5, Cmbshijian.Text)
    End Sub

    ''' <summary>
    ''' Stores txtCopy as the name of the chosen channel of the device shown and shows it on that
    ''' channel's button.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim channel As Integer = Comshebei.SelectedIndex
        If channel < 0 Then
            Tip(tishi1, "~~请选择通道！~~", "~~Please choose a channel!~~")
            Return
        End If
        Store("UPDATE cfl SET C" & (channel + 1) & "=@Name WHERE ID=@ID", txtCopy.Text, Mainfrm.ComboBox1.Text)
        Dim buttons() As Button = {Mainfrm.Button2, Mainfrm.Button3, Mainfrm.Button4, Mainfrm.Button5, Mainfrm.Button6, Mainfrm.Button7, Mainfrm.Button8, Mainfrm.Button9}
        buttons(channel).Text = txtCopy.Text
    End Sub

    Private Sub B3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B3.Click
        Store("DELETE FROM cfl WHERE ID=@ID", Mainfrm.ComboBox1.Text)
        Rebind()
    End Sub

    Private Sub B4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B4.Click
        Store("DELETE FROM cfl")
        Rebind()
    End Sub

End Class
