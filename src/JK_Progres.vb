''' <summary>
''' Shows an endless, looping progress display while a background worker runs. The worker counts
''' from 1 to 100 and wraps back to 1, sleeping 100 ms per step and reporting each count. It keeps
''' doing this until cancellation is requested, and its progress events only repaint the bar and the
''' form.
''' </summary>
Public Class JK_Progres
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim BackgroundWorker As System.ComponentModel.BackgroundWorker
        Dim I As Integer
        I = 1


        BackgroundWorker = DirectCast(sender, System.ComponentModel.BackgroundWorker)
        Do
            ' sprawdz czy pytano o anulowanie
            ' jeśli tak, zapamiętaj we właściwościach zdarzenia i przerwij pętlę
            If I < 100 Then
                I = I + 1
            Else
                I = 1
            End If
            ' Cancellation is checked once per step before sleeping, so a stop request ends the
            ' loop within about one 100 ms interval.
            If BackgroundWorker.CancellationPending Then
                e.Cancel = True
                Exit Do
            Else
                System.Threading.Thread.Sleep(100)
                BackgroundWorker.ReportProgress(I)
            End If
        Loop
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Refresh()
        Me.Refresh()
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub

    Private Sub BackgroundWorker1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackgroundWorker1.Disposed

    End Sub

    Private Sub JK_Progres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub
End Class
