Public Class about

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        'close the information box
        Me.Close()
    End Sub
End Class
