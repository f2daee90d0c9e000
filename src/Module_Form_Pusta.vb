''' <summary>
''' Public mutable field, so any caller can change the shared value.
''' </summary>
Public Module Module_Form_Pusta

    '*****************************************************
    '*
    '*        Funkcje do Poczty Elektronicznej
    '*
    '*****************************************************
    'CrLF w poczcie
    Public JK_Poczta_CrLF As String = "%0D"

End Module
