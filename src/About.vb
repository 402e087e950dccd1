Public Class About

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Me.Close()
    End Sub

    Private Sub About_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ShowChildFrom faded and disabled the main window; bring it back.
        My.Forms.folderlister.AnimateOpacity("+", 0)
        My.Forms.folderlister.Enabled = True
    End Sub
End Class
