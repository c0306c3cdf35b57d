' Stand-in for the relay power-controller units on the serial bus (a device, not rebuilt here).
' Usage: mono units.exe PORT BAUD ADDRESS [ADDRESS ...]  (one unit per address, 11-255).
' Written from the frames dykzq sends (address, command, data): each unit keeps eight channel
' states, its address and its all-on interval, obeys only frames for its own address, and answers
' after the time three bytes take on the line at the port's baud rate, as a real unit does.
Imports System.IO.Ports

Module Units

    Class Unit
        Public Address As Byte
        Public Mask As Byte          ' bit 0 = channel 1
        Public Interval As Byte = 1  ' seconds between channels of an all-on or all-off run
        Public RunOn As Boolean      ' the running all-on (True) or all-off (False)
        Public RunNext As Integer = 8 ' next channel of that run, 0-7; 8 = no run
        Public RunAt As DateTime
    End Class

    Private port As SerialPort
    Private units As New List(Of Unit)

    Sub Main(ByVal args() As String)
        port = New SerialPort(args(0), CInt(args(1)))
        port.Open()
        For Each address In args.Skip(2)
            units.Add(New Unit With {.Address = CByte(address)})
        Next
        Dim frame As New List(Of Byte)
        Dim last As DateTime = DateTime.Now
        Do
            While port.BytesToRead > 0
                ' A frame's bytes come together; a lone remnant older than 50 ms is dropped.
                If (DateTime.Now - last).TotalMilliseconds > 50 Then frame.Clear()
                last = DateTime.Now
                frame.Add(CByte(port.ReadByte()))
                If frame.Count = 3 Then
                    Obey(frame(0), frame(1), frame(2))
                    frame.Clear()
                End If
            End While
            For Each u In units
                ' Each step of a run switches one channel, then waits one interval.
                While u.RunNext < 8 AndAlso DateTime.Now >= u.RunAt
                    u.Mask = If(u.RunOn, u.Mask Or CByte(1 << u.RunNext), u.Mask And Not CByte(1 << u.RunNext))
                    u.RunNext += 1
                    u.RunAt = DateTime.Now.AddSeconds(u.Interval)
                End While
            Next
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    Sub Obey(ByVal address As Byte, ByVal command As Byte, ByVal data As Byte)
        For Each u In units.Where(Function(x) x.Address = address).ToList()
            If command <> 3 Then Console.WriteLine("{0}: {1} {2}", address, command, data)
            Select Case command
                Case 1
                    If data >= 1 AndAlso data <= 8 Then u.Mask = u.Mask Or CByte(1 << (data - 1))
                    If data >= &H11 AndAlso data <= &H18 Then u.Mask = u.Mask And Not CByte(1 << (data - &H11))
                Case 2
                    u.Address = data
                Case 3
                    Answer(address, 3, u.Mask)
                Case 4
                    Answer(address, 4, u.Interval)
                Case 5
                    u.Interval = data
                Case 6, 7
                    u.RunOn = (command = 6)
                    u.RunNext = 0
                    u.RunAt = DateTime.Now
                Case 8
                    u.RunNext = 8
            End Select
        Next
    End Sub

    Sub Answer(ByVal address As Byte, ByVal command As Byte, ByVal data As Byte)
        Threading.Thread.Sleep(CInt(Math.Ceiling(30000.0 / port.BaudRate)))
        port.Write(New Byte() {address, command, data}, 0, 3)
    End Sub

End Module
