' Test helper: every window of the till lives on one thread (the program's default form
' instances are per thread), and modal windows are answered from a timer on that thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module UI
    Private ReadOnly Kolejka As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Watek As Threading.Thread
    Private Pozostawione As String = ""

    ' Runs the action on the UI thread and waits for it; its exception fails the test.
    Sub Uruchom(akcja As Action)
        SyncLock Kolejka
            If Watek Is Nothing Then
                Watek = New Threading.Thread(Sub()
                                                 Straznik()
                                                 For Each a In Kolejka.GetConsumingEnumerable()
                                                     a()
                                                 Next
                                             End Sub) With {.IsBackground = True}
                Watek.SetApartmentState(Threading.ApartmentState.STA)
                Watek.Start()
            End If
        End SyncLock
        Dim blad As Exception = Nothing
        Pozostawione = ""
        Dim gotowe As New Threading.ManualResetEventSlim(False)
        Kolejka.Add(Sub()
                        Try
                            akcja()
                        Catch ex As Exception
                            blad = ex
                        Finally
                            gotowe.Set()
                        End Try
                    End Sub)
        If Not gotowe.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread")
        If Pozostawione <> "" Then Throw New Exception("Window left unanswered: " & Pozostawione, blad)
        If blad IsNot Nothing Then Throw New Exception(blad.Message, blad)
    End Sub

    ' A modal window nobody answers is closed after 15 s and fails the test.
    Private Sub Straznik()
        Dim widziane As New Dictionary(Of Form, Date)
        Dim t As New Timer With {.Interval = 1000}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not (f.Modal AndAlso f.Visible) Then Continue For
                                   If Not widziane.ContainsKey(f) Then widziane(f) = Now
                                   If (Now - widziane(f)).TotalSeconds > 15 Then
                                       Pozostawione &= f.GetType.Name & ": " & Tekst(f) & " "
                                       f.DialogResult = DialogResult.Cancel
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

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

    ' The text a window shows in all its controls (labels of a message, for example).
    Function Tekst(c As Control) As String
        Dim s As String = c.Text
        For Each d As Control In c.Controls
            s &= "|" & Tekst(d)
        Next
        Return s
    End Function

    ' Calls a form's own event handler, as its control would.
    Sub Zdarzenie(o As Object, nazwa As String, e As EventArgs)
        o.GetType().GetMethod(nazwa, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(o, {o, e})
    End Sub
End Module
