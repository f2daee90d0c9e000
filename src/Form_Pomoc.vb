''' <summary>
''' Help window: shows &lt;AssemblyName&gt;_Pomoc.rtf from the program's folder, or names the file
''' when it is missing.
''' </summary>
Public Class Form_Pomoc

    Private Sub Form_Pomoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Plik As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf"
        If FileIO.FileSystem.FileExists(Plik) Then
            RichTextBox_Pomoc.LoadFile(Plik)
        Else
            RichTextBox_Pomoc.Text = "Brak pliku pomocy : " & Plik
        End If
    End Sub

End Class
