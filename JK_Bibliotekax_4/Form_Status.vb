''' <summary>
''' Status window: the button closes it, and closing the current instance calls
''' Form_Status_Zamknij_Okno to reset the shared counters.
''' </summary>
Friend Class Form_Status

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub Form_Status_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _Form_Status Is Me Then Form_Status_Zamknij_Okno()
    End Sub

End Class
