''' <summary>
''' Late-bound mouse handlers for any control: entering sets the Grad_pomaranczowy background, and
''' leaving shows Grad_czerwony when the control's Tag equals True, otherwise Grad_niebieski_Jasny2.
''' </summary>
Public Module JK_Funkcje_Graficzne

    Public Sub JK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.BackgroundImage = My.Resources.Grad_pomaranczowy
    End Sub
    Public Sub JK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.tag <> True Then
            sender.BackgroundImage = My.Resources.Grad_niebieski_Jasny2
        Else
            sender.BackgroundImage = My.Resources.Grad_czerwony
        End If
    End Sub

End Module
