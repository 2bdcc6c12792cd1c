' Test helper: modal windows of the till answered from a timer on the UI thread (Watek_UI).
Friend Module UI
    ' Answers the modal windows that open next, one action each, in order. Call before the
    ' action that opens them; every window an action leaves open is closed with Cancel.
    Sub Odpowiedz(ParamArray akcje() As Action(Of Form))
        Dim obsluzone As New HashSet(Of Form)
        For Each f As Form In Application.OpenForms
            obsluzone.Add(f)
        Next
        Dim nr As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim okno As Form = Nothing
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso f.Visible AndAlso Not obsluzone.Contains(f) Then okno = f
                               Next
                               If okno Is Nothing Then Return
                               obsluzone.Add(okno)
                               Dim a = akcje(nr)
                               nr += 1
                               If nr >= akcje.Length Then t.Stop()
                               ' Run outside the tick, so a window the action opens is answered too.
                               okno.BeginInvoke(Sub()
                                                    Try
                                                        a(okno)
                                                    Catch ex As Exception
                                                        Pozostawione &= okno.GetType.Name & ": " & ex.ToString & " "
                                                    End Try
                                                    If okno.Visible AndAlso okno.DialogResult = DialogResult.None Then okno.DialogResult = DialogResult.Cancel
                                                End Sub)
                           End Sub
        t.Start()
    End Sub

    ' Calls a form's own event handler, as its control would.
    Sub Zdarzenie(o As Object, nazwa As String, e As EventArgs)
        o.GetType().GetMethod(nazwa, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(o, {o, e})
    End Sub
End Module
