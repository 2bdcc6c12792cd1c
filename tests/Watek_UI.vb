' Test helper shared by the VB test projects: every window lives on one STA thread (the
' program's default form instances are per thread), and a modal window nobody answers is closed
' after 15 s and fails the test, so no test waits on a person.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Watek_UI
    Private ReadOnly Kolejka As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Watek As Threading.Thread
    ' What went wrong in a window during the running action; fails it.
    Friend Pozostawione As String = ""

    ' Runs the action on the UI thread and waits for it; its exception fails the test.
    Sub W_Watku_UI(akcja As Action)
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
        Dim blad As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Pozostawione = ""
        Using gotowe As New Threading.ManualResetEventSlim(False)
            Kolejka.Add(Sub()
                            Try
                                akcja()
                            Catch ex As Exception
                                blad = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                            Finally
                                gotowe.Set()
                            End Try
                        End Sub)
            Xunit.Assert.True(gotowe.Wait(TimeSpan.FromMinutes(2)), "UI thread")
        End Using
        If Pozostawione <> "" Then Throw New Exception("Window left unanswered: " & Pozostawione, blad?.SourceException)
        blad?.Throw()
    End Sub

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

    ' The text a window shows in all its controls (labels of a message, for example).
    Function Tekst(c As Control) As String
        Dim s As String = c.Text
        For Each d As Control In c.Controls
            s &= "|" & Tekst(d)
        Next
        Return s
    End Function
End Module
