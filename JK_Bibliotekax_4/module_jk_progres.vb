''' <summary>
''' Shows and hides a JK_Progres window without blocking, pumping window messages after each change
''' so the window paints while the caller goes on working.
''' </summary>
Public Module module_jk_progres

    'Pokazuje okno postępu na środku formularza (nie blokuje pracy programu)
    Public Sub JK_Progres_Pokaz_Center_Form(ByVal _Form As Form, ByVal _Progres As JK_Progres)
        _Progres.StartPosition = FormStartPosition.Manual
        ' Centred on the form: Left 100, Width 800 and a window 300 wide give 100 + (800 - 300) \
        ' 2 = 350.
        _Progres.Location = New Point(_Form.Left + (_Form.Width - _Progres.Width) \ 2, _Form.Top + (_Form.Height - _Progres.Height) \ 2)
        _Progres.Show()
        _Progres.Refresh()
        Application.DoEvents()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal _Progres As JK_Progres)
        _Progres.Hide()
        Application.DoEvents()
    End Sub

End Module
