''' <summary>
''' Shared helpers for comparison, DBNull fallback, comma-to-dot conversion, sound playback and a
''' reversible character shift. JK_MAX and JK_MIN compare late-bound, so on ties JK_MAX returns the
''' second argument and JK_MIN the first; JK_Null swaps DBNull for the fallback, and
''' JK_Przecinek_To_Kropka turns every comma in the value's text into a dot. Non-waiting playback
''' stores the sound in the module-level Co_Powiedziec and calls BW_DoWork directly, which starts
''' AudioPlayMode.Background playback on the calling thread. JK_Kr with True adds 15 to the codes at
''' odd 1-based positions and subtracts 12 at even ones, and False undoes it: "AB" (65, 66) becomes
''' "P6" (80, 54).
''' </summary>
Public Module Module_JK_Funkcje

    Private BW As New System.ComponentModel.BackgroundWorker

    Function JK_MAX(ByVal _Par1, ByVal _Par2)
        If _Par1 <= _Par2 Then Return _Par2 Else Return _Par1
    End Function

    Function JK_MIN(ByVal _Par1, ByVal _Par2)
        If _Par1 > _Par2 Then Return _Par2 Else Return _Par1
    End Function

    Function JK_Null(ByVal _par1, ByVal _par2)
        Dim w As Object
        w = _par1
        If IsDBNull(_par1) Then w = _par2
        Return w
    End Function

    Function JK_Przecinek_To_Kropka(ByRef _par As Object) As String
        If InStr(_par.ToString, ",") Then Return Replace(_par.ToString, ",", ".") Else Return _par.ToString
    End Function

    Sub JK_Powiedz(ByVal _Poczatek As Boolean)
        If _Poczatek Then
            My.Computer.Audio.Play(My.Resources.Rozpoczynam, AudioPlayMode.WaitToComplete)
        Else
            My.Computer.Audio.Play(My.Resources.Zakokonczylem, AudioPlayMode.WaitToComplete)
        End If
    End Sub

    Sub JK_Powiedz_Co(ByVal _Co_Powiedziec As Object, ByVal _Czekac As Boolean)
        If _Czekac Then
            My.Computer.Audio.Play(_Co_Powiedziec, AudioPlayMode.WaitToComplete)
        Else
            AddHandler BW.DoWork, AddressOf BW_DoWork
            BW.WorkerReportsProgress = True
            BW.WorkerSupportsCancellation = True
            Co_Powiedziec = _Co_Powiedziec
            BW_DoWork()
        End If
    End Sub

    Dim Co_Powiedziec
    Private Sub BW_DoWork()
        My.Computer.Audio.Play(Co_Powiedziec, AudioPlayMode.Background)
        BW.CancelAsync()
    End Sub

    Public Function JK_Kr(ByVal _Par1 As String, ByVal _Kr As Boolean) As String
        Dim output As String, i As Integer

        output = ""
        If _Kr Then
            For i = 1 To _Par1.Length
                If i / 2 <> i \ 2 Then
                    output = output + Chr(Asc(Mid(_Par1, i, 1)) + 15)
                Else
                    output = output + Chr(Asc(Mid(_Par1, i, 1)) - 12)
                End If
            Next i
        Else
            For i = 1 To _Par1.Length
                If i / 2 <> i \ 2 Then
                    output = output + Chr(Asc(Mid(_Par1, i, 1)) - 15)
                Else
                    output = output + Chr(Asc(Mid(_Par1, i, 1)) + 12)
                End If
            Next i
        End If
        Return output
    End Function

End Module
