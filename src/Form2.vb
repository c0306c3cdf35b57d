Public Class Form2

    Private Sub Form2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed


    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The language is read once at load; any other value keeps the designer's English text.
        If Mainfrm.Combox1.Text = "Chinese" Then
            Label1.Text = "     " & "正在查找设备，请稍候..."
        ElseIf Mainfrm.Combox1.Text = "English" Then
            Label1.Text = "Looking for Equipment,Waiting..."
        End If


    End Sub

    Private Sub Form2_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Mainfrm hides this modal window to end the search. Windows then ends ShowDialog with
        ' Cancel and enables the other windows again; Mono does so only when the result is set.
        If Not Visible AndAlso Modal Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs)

    End Sub


End Class
