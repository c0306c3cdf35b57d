<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' Starts dykzq's windows the way the program does, from a Send.ini and cfl rows of the test's,
''' and the stand-in line and units where a test needs them.
''' </summary>
Public Class Helpers
    Implements IDisposable

    ' Ids of the line's socat and of the stand-in units, started with Shell: the program's stand-in
    ' for Process.Start makes System.Diagnostics.Process ambiguous here.
    Private ReadOnly lines As New List(Of Integer), units As New List(Of Integer)
    Public Port As String

    ''' <summary>The program's default form instances, as My.Forms serves them to its own code.</summary>
    Friend Shared ReadOnly Property Forms As dykzq.My.MyProject.MyForms
        Get
            Return dykzq.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Writes Send.ini and cfl, then shows Mainfrm as the program's start does.</summary>
    Public Sub Start(ByVal language As String, ByVal ParamArray rows()() As String)
        CloseForms()
        IO.File.WriteAllLines(Application.StartupPath & "/Send.ini", {"[语言]", "Language=" & language, "[串口]", "COM=" & Port, "Baud rate=9600"})
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=cfl.mdb")
            conn.Open()
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = "DELETE FROM cfl"
            cmd.ExecuteNonQuery()
            For Each r In rows
                cmd.CommandText = "INSERT INTO cfl VALUES (" & r(0) & ",'" & String.Join("','", r.Skip(1)) & "')"
                cmd.ExecuteNonQuery()
            Next
        End Using
        Forms.Mainfrm.Show()
        Pump(300)
    End Sub

    ''' <summary>A cfl row: the ID, then eight names, the defaults 通道n unless given.</summary>
    Public Shared Function Row(ByVal id As Integer, ByVal ParamArray names() As String) As String()
        Dim r = New String() {id.ToString(), "通道1", "通道2", "通道3", "通道4", "通道5", "通道6", "通道7", "通道8"}
        names.CopyTo(r, 1)
        Return r
    End Function

    ''' <summary>Starts a pty pair and the stand-in units on its far end; Port is the near end.</summary>
    Public Sub Line(ByVal ParamArray addresses() As Integer)
        Port = "/tmp/dykzq-test-" & Guid.NewGuid().ToString("N")
        lines.Add(Shell("socat pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Port & "u", AppWinStyle.Hide))
        Dim until = DateTime.Now.AddSeconds(5)
        While Not IO.File.Exists(Port & "u") AndAlso DateTime.Now < until
            Threading.Thread.Sleep(20)
        End While
        If addresses.Length > 0 Then
            units.Add(Shell("mono units.exe " & Port & "u 9600 " & String.Join(" ", addresses), AppWinStyle.Hide))
            Threading.Thread.Sleep(1500)
        End If
    End Sub

    ''' <summary>Opens the port from the settings window's first tab, as a user does.</summary>
    Public Sub OpenPort()
        Forms.shezhi.Cmbchuankou.Text = Port
        Forms.shezhi.Cmbbotelv.Text = "9600"
        Forms.shezhi.BtnOK.PerformClick()
        Assert.True(Forms.Mainfrm.Comm1.IsOpen)
    End Sub

    ''' <summary>
    ''' Stops polling and lets a late reply land, so the next query's reply stands alone in the
    ''' buffer, as it does when a user clicks between polls.
    ''' </summary>
    Public Shared Sub Quiet()
        Forms.Mainfrm.Timer8.Stop()
        Pump(100)
        Forms.Mainfrm.Comm1.DiscardInBuffer()
    End Sub

    ' Stops the stand-in units; the line stays.
    Public Sub StopUnits()
        EndProcesses(units)
    End Sub

    Private Shared Sub EndProcesses(ByVal ids As List(Of Integer))
        If ids.Count > 0 Then Shell("kill " & String.Join(" ", ids), AppWinStyle.Hide, True)
        ids.Clear()
    End Sub

    ''' <summary>Lets the program's timers and windows run for ms milliseconds.</summary>
    Public Shared Sub Pump(ByVal ms As Integer)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>
    ''' Runs act and answers each modal prompt it opens (not the search window Form2) with reply;
    ''' returns each prompt's caption and message.
    ''' </summary>
    Public Shared Function Prompts(ByVal act As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso Not TypeOf f Is dykzq.Form2 Then
                                       seen.Add(f.Text & ":" & If(f.Controls.ContainsKey("l1"), f.Controls("l1").Text, ""))
                                       f.DialogResult = reply
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Stop()
        Return seen
    End Function

    ''' <summary>Disposes every open window and drops the default instances, as a new start has none.</summary>
    Private Shared Sub CloseForms()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            f.Dispose()
        Next
        Forms.Mainfrm = Nothing : Forms.shezhi = Nothing : Forms.tishi = Nothing : Forms.tishi1 = Nothing : Forms.Form2 = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        EndProcesses(units)
        EndProcesses(lines)
    End Sub
End Class
