''' <summary>
''' Stops its timer on the first tick and closes with the result JK_Komunikat stored in Tag.
''' </summary>
Friend Class Form_Komunikat

    Private Sub Timer_Zamknij_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Zamknij.Tick
        Timer_Zamknij.Stop()
        Me.DialogResult = Timer_Zamknij.Tag
    End Sub

End Class
