''' <summary>
''' Starts the command line the user types (a program with its arguments), then closes.
''' </summary>
Public Class Run

    Private Sub txtCommand_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommand.TextChanged
        Me.cmdRun.Enabled = Me.txtCommand.Text <> ""
    End Sub

    Private Sub cmdRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        Shell(Me.txtCommand.Text, AppWinStyle.NormalFocus)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
