' Plain stand-in for the Crystal Reports runtime, a report renderer that can't be had here. It holds
' what Drukuj_Raport hands it, and its viewer shows the loaded report's file, the selection formula
' and the parameter values as text instead of rendering the report.
Imports System.Collections.Generic

Namespace CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property IntegratedSecurity As Boolean
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    Public Class ParameterField
        Public Property ParameterFieldName As String
        Public ReadOnly Property CurrentValues As New List(Of ParameterDiscreteValue)
    End Class

    Public Class ParameterFields
        Inherits List(Of ParameterField)
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Table
        Public Property LogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo

        ''' <summary>
        ''' Only keeps the log-on info; in Crystal Reports this passes the connection details on to
        ''' the table's data source, while here nothing connects.
        ''' </summary>
        Public Sub ApplyLogOnInfo(ByVal _LogOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            LogOnInfo = _LogOnInfo
        End Sub
    End Class

    Public Class Database
        ' The report file is not read, so no tables are known.
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class ReportDocument
        Public Property FileName As String
        Public ReadOnly Property Database As New Database

        Public Sub Load(ByVal _Plik As String)
            If Not System.IO.File.Exists(_Plik) Then Throw New System.IO.FileNotFoundException(_Plik)
            FileName = _Plik
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayStatusBar As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property ReportSource As Object
        Public Property ParameterFieldInfo As CrystalDecisions.Shared.ParameterFields

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
        End Sub

        Public Overrides Sub Refresh()
            Dim Opis As String = "Raport: " & If(ReportSource Is Nothing, "", ReportSource.FileName) & vbCrLf & "Formuła wyboru: " & SelectionFormula
            If ParameterFieldInfo IsNot Nothing Then
                For Each Pole In ParameterFieldInfo
                    For Each Wartosc In Pole.CurrentValues
                        Opis &= vbCrLf & Pole.ParameterFieldName & " = " & Convert.ToString(Wartosc.Value)
                    Next
                Next
            End If
            Text = Opis
            MyBase.Refresh()
        End Sub
    End Class

End Namespace
