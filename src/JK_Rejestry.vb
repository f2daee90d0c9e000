''' <summary>
''' Program settings, kept per program (AssemblyName) under the current user's registry key
''' Software\&lt;AssemblyName&gt;. A name never saved reads as Nothing.
''' </summary>
Public Module JK_Rejestry

    Private Function Rejestr_Klucz() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & My.Application.Info.AssemblyName)
    End Function

    Public Function Rejestr_Odczytaj(ByVal _Nazwa As String) As Object
        Using Klucz = Rejestr_Klucz()
            Return Klucz.GetValue(_Nazwa)
        End Using
    End Function

    ''' <summary>
    ''' The value is kept as text, so True reads back as "True" and an enum value by its name.
    ''' </summary>
    Public Sub Rejestr_Zapisz(ByVal _Nazwa As String, ByVal _Wartosc As Object)
        Using Klucz = Rejestr_Klucz()
            Klucz.SetValue(_Nazwa, Convert.ToString(_Wartosc))
        End Using
    End Sub

    Public Function Rejestr_Czy_jest(ByVal _Nazwa As String) As Boolean
        Return Not IsNothing(Rejestr_Odczytaj(_Nazwa))
    End Function

    Public Sub Rejestr_CzyJest_DopiszJakNieMa(ByVal _Nazwa As String, ByVal _Wartosc As Object)
        If Not Rejestr_Czy_jest(_Nazwa) Then Rejestr_Zapisz(_Nazwa, _Wartosc)
    End Sub

End Module
