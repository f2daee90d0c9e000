' Sends e-mail either by passing a mailto: link to the system's default mail handler or directly
' over SMTP with settings read through JK_Rejestry. The public module fields are the input of
' JK_Wyslij_Poczte, so callers set the address, subject, body and footer flag before calling it.
' JK_Wyslij_PoczteSMTP fills those fields itself and falls back to the mailto path while the
' "SMTP_Wylaczone" setting is "True". Errors on the mailto path are silently ignored, while SMTP
' errors are shown to the user.
Imports System.Net
Imports System.Net.Mail

Public Module Module_JK_Poczta

    ''' <summary>
    ''' Percent-encoded carriage return, used as the line break inside the mailto body and kept
    ''' unescaped by the encoder below.
    ''' </summary>
    Public JK_Poczta_CrLF As String = "%0D" 'nowa linia
    Public JK_Poczta_Adres_Do As String = "aplikacje@producent.example"
    Public JK_Poczta_Temat As String = ""
    Public JK_Poczta_Tresc As String = ""
    ''' <summary>
    ''' The SMTP fallback sets this to False and never restores it, so later calls keep the footer
    ''' off until a caller sets it again.
    ''' </summary>
    Public JK_Poczta_Stopka As Boolean = True


    Public Sub JK_Wyslij_Poczte()

        Try
            Dim Stopka As String = ""
            Dim Stopka_Aplikacji As String = ""
            Dim Tb As DataTable
            If JK_Poczta_Stopka Then
                Stopka = JK_Poczta_CrLF & JK_Poczta_CrLF & JK_Poczta_CrLF & JK_Poczta_CrLF & "Proszę nie zmieniać tekstu poniżej! " & JK_Poczta_CrLF
                Tb = Nothing
                If _Wspolpraca_Z_Optima Then
                    ' Rows are ordered by Fir_Numer, so row 0 (1101) becomes the NIP with spaces
                    ' and hyphens removed, and rows 1 and 2 form the company name; fewer than
                    ' three rows raise an error that the Catch swallows, so no mail opens.
                    Tb = JK_Biblioteka_1.Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False)
                    If Not IsNothing(Tb) Then
                        If Tb.Rows.Count > 0 Then
                            Stopka = Stopka & " Nip:" & Replace(Replace(Tb.Rows(0)("Fir_Wartosc"), " ", ""), "-", "") & ";"
                            Stopka = Stopka & " Firma:" & (Tb.Rows(1)("Fir_Wartosc").ToString.Trim & " " & Tb.Rows(2)("Fir_Wartosc")).ToString.Trim & ";"
                        End If
                    End If
                Else
                    Stopka = Stopka & " Nip:" & JK_Rejestry.Rejestr_Odczytaj("NIP") & ";;"
                End If
                Stopka_Aplikacji = Stopka_Aplikacji & " Aplikacja:" + My.Application.Info.AssemblyName.Trim + ";"
                Stopka_Aplikacji = Stopka_Aplikacji & " Wersja:" + _Licencja_Wersja + " " + My.Application.Info.Version.ToString.Trim + ";"
            End If
            'http://www.w3schools.com/tags/ref_urlencode.asp
            ' "%", "&" and "#" in the text are percent-encoded; the JK_Poczta_CrLF line breaks stay.
            Dim Koduj = Function(_Tekst As String) Replace(Replace(Replace(Replace(Replace(_Tekst, JK_Poczta_CrLF, vbCr), "%", "%25"), "&", "%26"), "#", "%23"), vbCr, JK_Poczta_CrLF)
            ' "subject=" and its "&" separator appear only for a non-blank subject; for example,
            ' subject "A&B" with body "50%" gives "?subject=A%26B&body=50%25".
            Process.Start("mailto:" & JK_Poczta_Adres_Do.Trim & "?" & IIf(JK_Poczta_Temat.Trim <> "", "subject=" & Koduj(JK_Poczta_Temat), "") & IIf(JK_Poczta_Temat.Trim <> "", "&", "") & "body=" & Koduj(JK_Poczta_Tresc.Trim & Stopka.Trim & Stopka_Aplikacji.Trim))
        Catch ex As Exception
        End Try

    End Sub

    Public Sub JK_Wyslij_PoczteSMTP(ByVal _Od As String, ByVal _Do As String, ByVal _Dw As String, ByVal _Temat As String, ByVal _Wiadomosc As String, ByVal _Convert_RTF2Html As Boolean)

        ' Creates the setting with "True" when missing, so SMTP sending is used only after the
        ' stored value is changed.
        JK_Rejestry.Rejestr_CzyJest_DopiszJakNieMa("SMTP_Wylaczone", "True")
        If JK_Rejestry.Rejestr_Odczytaj("SMTP_Wylaczone") = "True" Then
            ' Dla programu w wersjach powyżej 4.2 wyłączona jest możliwoś wysyłania poczty stmp
            JK_Poczta_Adres_Do = _Do
            JK_Poczta_Temat = _Temat
            JK_Poczta_Tresc = _Wiadomosc
            JK_Poczta_Stopka = False
            JK_Wyslij_Poczte()
            Exit Sub
        End If



        Try

            Dim SmtpMail As New MailMessage()
            If _Od.Trim = "" Then
                SmtpMail.From = New MailAddress(JK_Rejestry.Rejestr_Odczytaj("SMTP_eMail"))
            Else
                SmtpMail.From = New MailAddress(_Od)
            End If
            Dim Dokad As String
            If _Do.Trim.Length > 0 Then
                ' Addresses are split on ";" without trimming; an empty entry from a trailing ";"
                ' makes MailAddress throw, which ends in the error message below.
                For Each Dokad In _Do.Split(";")
                    SmtpMail.[To].Add(New MailAddress(Dokad))
                Next
            End If

            Dim Dw As String
            If _Dw.Trim.Length > 0 Then
                For Each Dw In _Dw.Split(";")
                    SmtpMail.CC.Add(New MailAddress(Dw))
                Next
            End If
            SmtpMail.Subject = _Temat
            If _Convert_RTF2Html Then
                Dim Rtf2html As New RTFtoHTML
                Rtf2html.rtf = _Wiadomosc
                SmtpMail.Body = Rtf2html.html
                SmtpMail.IsBodyHtml = True
            Else
                SmtpMail.Body = _Wiadomosc
                SmtpMail.IsBodyHtml = False
            End If
            SmtpMail.BodyEncoding = System.Text.Encoding.GetEncoding("iso-8859-2")
            ' The stored value is passed three times through JK_Kr, then 10 leading and 8 trailing
            ' characters are dropped: a 25-character result leaves 7. A result shorter than 18
            ' characters makes Mid throw.
            Dim Pass As String = JK_Kr(JK_Kr(JK_Kr(JK_Rejestry.Rejestr_Odczytaj("SMTP_Pass"), False), False), False)
            Pass = Mid(Pass, 11)
            Pass = Mid(Pass, 1, Pass.Length - 8)
            Dim Credentials As New NetworkCredential(JK_Rejestry.Rejestr_Odczytaj("SMTP_Login"), Pass)
            Dim Client As New SmtpClient
            Client.Host = JK_Rejestry.Rejestr_Odczytaj("SMTP_Host")
            Client.UseDefaultCredentials = False
            Client.Credentials = Credentials
            ' The stored port text is converted to Integer implicitly; a non-numeric value throws
            ' and is reported below.
            Client.Port = JK_Rejestry.Rejestr_Odczytaj("SMTP_port")
            ' Only "TAK" in any letter case turns client authentication on, with the saved login and
            ' password; any other value sends no credentials.
            Client.Credentials = IIf(JK_Rejestry.Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta").ToString.ToUpper = "TAK", Credentials, Nothing)
            ' SSL, like client authentication, is switched on only by "TAK" in any letter case.
            Client.EnableSsl = JK_Rejestry.Rejestr_Odczytaj("SMTP_SSL").ToString.ToUpper = "TAK"
            Client.Send(SmtpMail)
            Client.Dispose()
            SmtpMail.Dispose()
        Catch ex As Exception
            ' Any failure while building or sending the message is shown to the user with the
            ' exception text, and the method then returns normally.
            Komunikat("Czerwone", "ICO_Uwaga", "Błąd", Komunikat_Podziel(ex.Message & "||" & ex.Message), "", "ICO_OK", "", "")
        End Try

    End Sub

End Module
