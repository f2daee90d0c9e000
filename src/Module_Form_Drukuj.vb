''' <summary>
''' Opens a Crystal report file from the application folder in a new Form_Drukuj window and points
''' every report table at the database server named in saved settings. The caller supplies a record
''' selection formula and optional name/value parameters. While these are applied, the viewer stays
''' hidden on a red background; afterwards the background changes and the viewer is shown. A missing
''' file only produces a Komunikat call.
''' </summary>
Public Module Module_Form_Drukuj

    Sub Drukuj_Raport(ByVal _ReportSource As String, ByVal _SelectionFormula As String, ByVal _Parametry As Object)
        Dim MyConnect As CrystalDecisions.Shared.ConnectionInfo

        ' _ReportSource is relative: "Faktura.rpt" is looked for as the application directory plus
        ' "\Faktura.rpt".
        If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\" + _ReportSource) = True Then
            Dim Form_Drukuj As New Form_Drukuj
            Form_Drukuj.BackgroundImage = My.Resources.Czerwony

            Form_Drukuj.CrystalReportViewer1.Visible = False
            Form_Drukuj.Refresh()
            ' Show is non-modal, so the method returns while the window stays open.
            Form_Drukuj.Show()

            Dim Report_Raport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Report_Raport.Load(My.Application.Info.DirectoryPath + "\" + _ReportSource)

            MyConnect = New CrystalDecisions.Shared.ConnectionInfo
            ' Server (joined as Ustal_Connection joins it) and database come from saved settings. With
            ' integrated security on, that flag is set; otherwise user and password come from them too.
            MyConnect.ServerName = JK_Rejestry.Rejestr_Odczytaj("Serwer_Komputer") & "\" & JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja")
            MyConnect.DatabaseName = JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza")
            ' The setting is converted to Boolean for the test, and the same value is then
            ' assigned to IntegratedSecurity.
            If JK_Rejestry.Rejestr_Odczytaj("Serwer_Integrated_Security") Then
                MyConnect.IntegratedSecurity = JK_Rejestry.Rejestr_Odczytaj("Serwer_Integrated_Security")
            Else
                MyConnect.UserID = JK_Rejestry.Rejestr_Odczytaj("Serwer_User")
                MyConnect.Password = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Serwer_Haslo"), False)
            End If

            ' Logon info is applied table by table; a table skipped here would keep the connection
            ' stored in the report file.
            For Each Table_Raport As CrystalDecisions.CrystalReports.Engine.Table In Report_Raport.Database.Tables
                Dim Table_LogOnInfo As CrystalDecisions.Shared.TableLogOnInfo = Table_Raport.LogOnInfo
                Table_LogOnInfo.ConnectionInfo = MyConnect
                Table_Raport.ApplyLogOnInfo(Table_LogOnInfo)
            Next

            Form_Drukuj.CrystalReportViewer1.ReportSource = Report_Raport
            Form_Drukuj.CrystalReportViewer1.SelectionFormula = _SelectionFormula

            If IsNothing(_Parametry) = False Then
                Dim parameters As New CrystalDecisions.Shared.ParameterFields
                Dim Parametr As Object

                ' Each element is read late-bound as a pair: element {"Nr", 5} becomes a parameter
                ' field Nr with the single discrete value 5.
                For Each Parametr In _Parametry
                    Dim Pole As New CrystalDecisions.Shared.ParameterField
                    Dim CurrentValue As New CrystalDecisions.Shared.ParameterDiscreteValue

                    Pole.ParameterFieldName = Parametr(0)
                    CurrentValue.Value = Parametr(1)

                    Pole.CurrentValues.Add(CurrentValue)
                    parameters.Add(Pole)
                Next

                Form_Drukuj.CrystalReportViewer1.ParameterFieldInfo = parameters
            End If

            Form_Drukuj.CrystalReportViewer1.Refresh()
            Form_Drukuj.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
            Form_Drukuj.Refresh()
            Form_Drukuj.CrystalReportViewer1.Visible = True
            Form_Drukuj.Refresh()

        Else
            ' No form is created in this branch.
            Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Brak pliku raportu : " + _ReportSource + ".", "", "", "", "ICO_OK")
        End If

    End Sub

End Module
