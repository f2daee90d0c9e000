''' <summary>
''' A button drawn on a form's caption, left of the caption's own buttons. _Button_Nr is its slot
''' (1 to 5, counted leftwards); _TitleButton_Enum.Off (0) means no button.
''' </summary>
Public Structure JK_Title_Button
    Public _Wolajacy As System.Windows.Forms.Form
    Public _Ikona As System.Drawing.Image
    Public _Button_Nr As Integer
    Public Enabled As Boolean
End Structure

Public Enum _TitleButton_Enum
    Off = 0
    On2 = 2
End Enum

Public Module Module_JK_Title_Button

    ''' <summary>
    ''' The button's slot in window coordinates: the caption's own three buttons take the right end
    ''' of the caption, and slot 1 lies just left of them.
    ''' </summary>
    Private Function JK_TitleBarButton_Miejsce(ByVal _Button As JK_Title_Button) As System.Drawing.Rectangle
        Dim Rozmiar As System.Drawing.Size = SystemInformation.CaptionButtonSize
        Dim Ramka As System.Drawing.Size = SystemInformation.FrameBorderSize
        Return New System.Drawing.Rectangle(_Button._Wolajacy.Width - Ramka.Width - (3 + _Button._Button_Nr) * Rozmiar.Width, Ramka.Height, Rozmiar.Width, Rozmiar.Height)
    End Function

    ''' <summary>
    ''' True when the button is on and the point of the non-client mouse message (screen
    ''' coordinates in LParam) lies in its slot.
    ''' </summary>
    Public Function JK_TitleBarButton_Button_Click(ByVal _Button As JK_Title_Button, ByVal _Message As System.Windows.Forms.Message) As Boolean
        If _Button._Button_Nr = _TitleButton_Enum.Off Then Return False
        Dim Punkt As New System.Drawing.Point(_Message.LParam.ToInt32)
        Punkt.Offset(-_Button._Wolajacy.Left, -_Button._Wolajacy.Top)
        Return JK_TitleBarButton_Miejsce(_Button).Contains(Punkt)
    End Function

    Private Declare Function GetWindowDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function ReleaseDC Lib "user32" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer

    ''' <summary>
    ''' Draws the button's icon into its slot on the window's whole-window DC, where the program
    ''' runs on Windows. Anywhere else (Mono under X11, where the window manager owns the caption and
    ''' there is no user32) it returns at once, and the buttons still answer clicks.
    ''' </summary>
    Public Sub JK_TitleBarButton_DrawButton(ByVal _Button As JK_Title_Button)
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        Dim hDC As IntPtr = GetWindowDC(_Button._Wolajacy.Handle)
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHdc(hDC)
            g.DrawImage(_Button._Ikona, JK_TitleBarButton_Miejsce(_Button))
        End Using
        ReleaseDC(_Button._Wolajacy.Handle, hDC)
    End Sub

End Module
