''' <summary>
''' Dialog that Button1 closes.
''' </summary>
Public Class tishi

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' Still runs after Close, keeping shezhi above other windows.
        shezhi.TopMost = True
    End Sub

End Class
