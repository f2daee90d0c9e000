''' <summary>
''' Public module-wide licence fields, starting at demo defaults that any code can overwrite.
''' </summary>
Public Module Module_Form_Autor
    Public _Licencja_Text As String = "Wersja NIE jest zarejestrowana !"
    Public _Licencja_Data As String = "DEMO"
    Public _Licencja_Wersja As String = "STANDARD"
    Public _Licencja_WersjaNr As Integer = "0"
End Module
