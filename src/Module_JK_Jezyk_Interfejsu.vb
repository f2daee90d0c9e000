''' <summary>
''' Keeps the interface language, PL until JK_Jezyk_Interfejsu_Ustaw replaces it and saves it
''' through Rejestr_Zapisz under "Jezyk_Interfejsu"; JK_Jezyk_Interfejsu_Oddaj returns its text
''' unchanged whatever the language.
''' </summary>
Public Module Module_JK_Jezyk_Interfejsu

    Private JK_Jezyk_Interfejsu As JK_Jezyk_Interfejsu_Enum = JK_Jezyk_Interfejsu_Enum.PL

    Public Enum JK_Jezyk_Interfejsu_Enum
        PL
        DE
        US
        RU
    End Enum

    Private JK_Jezyk_Stream As New System.Collections.ArrayList

    Public Function JK_Jezyk_Interfejsu_Oddaj(ByVal _Tekst As String) As String
        Return _Tekst
    End Function

    Public Sub JK_Jezyk_Interfejsu_Ustaw(ByVal _JK_Jezyk_Interfejsu As JK_Jezyk_Interfejsu_Enum)
        JK_Jezyk_Interfejsu = _JK_Jezyk_Interfejsu
        Rejestr_Zapisz("Jezyk_Interfejsu", JK_Jezyk_Interfejsu)
    End Sub

End Module
