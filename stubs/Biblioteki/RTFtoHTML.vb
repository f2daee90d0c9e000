' Stand-in for the outside RTFtoHTML converter that JK_Wyslij_PoczteSMTP calls: set rtf, read html.
' The conversion itself is handed to the RtfPipe package.
Public Class RTFtoHTML
    Public Property rtf As String

    Public ReadOnly Property html As String
        Get
            Return RtfPipe.Rtf.ToHtml(rtf)
        End Get
    End Property
End Class
