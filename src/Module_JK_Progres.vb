Public Module Module_JK_Progres

    ''' <summary>
    ''' Shows the progress window centred over the form and starts its worker, which keeps the
    ''' window repainting until JK_Progres_Ukryj cancels it.
    ''' </summary>
    Public Sub JK_Progres_Pokaz(ByVal _Forma As System.Windows.Forms.Form, ByVal _Progres As JK_Progres)
        _Progres.StartPosition = FormStartPosition.Manual
        _Progres.Location = New System.Drawing.Point(_Forma.Left + (_Forma.Width - _Progres.Width) \ 2, _Forma.Top + (_Forma.Height - _Progres.Height) \ 2)
        _Progres.Show(_Forma)
        _Progres.Refresh()
        If _Progres.BackgroundWorker1.IsBusy = False Then _Progres.BackgroundWorker1.RunWorkerAsync()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal _Progres As JK_Progres)
        _Progres.BackgroundWorker1.CancelAsync()
        _Progres.Close()
    End Sub

End Module
