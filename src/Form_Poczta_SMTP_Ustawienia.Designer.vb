<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Poczta_SMTP_Ustawienia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label_eMail = New System.Windows.Forms.Label()
        Me.TextBox_eMail = New System.Windows.Forms.TextBox()
        Me.Label_Host = New System.Windows.Forms.Label()
        Me.TextBox_Host = New System.Windows.Forms.TextBox()
        Me.Label_Port = New System.Windows.Forms.Label()
        Me.TextBox_Port = New System.Windows.Forms.TextBox()
        Me.Label_Login = New System.Windows.Forms.Label()
        Me.TextBox_Login = New System.Windows.Forms.TextBox()
        Me.Label_Haslo = New System.Windows.Forms.Label()
        Me.TextBox_Haslo = New System.Windows.Forms.TextBox()
        Me.CheckBox_Uwierzytelnianie = New System.Windows.Forms.CheckBox()
        Me.CheckBox_SSL = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Wylaczone = New System.Windows.Forms.CheckBox()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label_eMail
        '
        Me.Label_eMail.AutoSize = True
        Me.Label_eMail.BackColor = System.Drawing.Color.Transparent
        Me.Label_eMail.Location = New System.Drawing.Point(12, 15)
        Me.Label_eMail.Name = "Label_eMail"
        Me.Label_eMail.Text = "Adres e-mail nadawcy :"
        '
        'TextBox_eMail
        '
        Me.TextBox_eMail.Location = New System.Drawing.Point(170, 12)
        Me.TextBox_eMail.Name = "TextBox_eMail"
        Me.TextBox_eMail.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_eMail.TabIndex = 0
        '
        'Label_Host
        '
        Me.Label_Host.AutoSize = True
        Me.Label_Host.BackColor = System.Drawing.Color.Transparent
        Me.Label_Host.Location = New System.Drawing.Point(12, 41)
        Me.Label_Host.Name = "Label_Host"
        Me.Label_Host.Text = "Serwer SMTP :"
        '
        'TextBox_Host
        '
        Me.TextBox_Host.Location = New System.Drawing.Point(170, 38)
        Me.TextBox_Host.Name = "TextBox_Host"
        Me.TextBox_Host.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Host.TabIndex = 1
        '
        'Label_Port
        '
        Me.Label_Port.AutoSize = True
        Me.Label_Port.BackColor = System.Drawing.Color.Transparent
        Me.Label_Port.Location = New System.Drawing.Point(12, 67)
        Me.Label_Port.Name = "Label_Port"
        Me.Label_Port.Text = "Port :"
        '
        'TextBox_Port
        '
        Me.TextBox_Port.Location = New System.Drawing.Point(170, 64)
        Me.TextBox_Port.Name = "TextBox_Port"
        Me.TextBox_Port.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Port.TabIndex = 2
        '
        'Label_Login
        '
        Me.Label_Login.AutoSize = True
        Me.Label_Login.BackColor = System.Drawing.Color.Transparent
        Me.Label_Login.Location = New System.Drawing.Point(12, 93)
        Me.Label_Login.Name = "Label_Login"
        Me.Label_Login.Text = "Użytkownik :"
        '
        'TextBox_Login
        '
        Me.TextBox_Login.Location = New System.Drawing.Point(170, 90)
        Me.TextBox_Login.Name = "TextBox_Login"
        Me.TextBox_Login.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Login.TabIndex = 3
        '
        'Label_Haslo
        '
        Me.Label_Haslo.AutoSize = True
        Me.Label_Haslo.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo.Location = New System.Drawing.Point(12, 119)
        Me.Label_Haslo.Name = "Label_Haslo"
        Me.Label_Haslo.Text = "Hasło :"
        '
        'TextBox_Haslo
        '
        Me.TextBox_Haslo.Location = New System.Drawing.Point(170, 116)
        Me.TextBox_Haslo.Name = "TextBox_Haslo"
        Me.TextBox_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Haslo.TabIndex = 4
        '
        'CheckBox_Uwierzytelnianie
        '
        Me.CheckBox_Uwierzytelnianie.AutoSize = True
        Me.CheckBox_Uwierzytelnianie.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Uwierzytelnianie.Location = New System.Drawing.Point(12, 142)
        Me.CheckBox_Uwierzytelnianie.Name = "CheckBox_Uwierzytelnianie"
        Me.CheckBox_Uwierzytelnianie.TabIndex = 5
        Me.CheckBox_Uwierzytelnianie.Text = "Uwierzytelnianie klienta"
        '
        'CheckBox_SSL
        '
        Me.CheckBox_SSL.AutoSize = True
        Me.CheckBox_SSL.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_SSL.Location = New System.Drawing.Point(12, 166)
        Me.CheckBox_SSL.Name = "CheckBox_SSL"
        Me.CheckBox_SSL.TabIndex = 6
        Me.CheckBox_SSL.Text = "Połączenie SSL"
        '
        'CheckBox_Wylaczone
        '
        Me.CheckBox_Wylaczone.AutoSize = True
        Me.CheckBox_Wylaczone.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Wylaczone.Location = New System.Drawing.Point(12, 190)
        Me.CheckBox_Wylaczone.Name = "CheckBox_Wylaczone"
        Me.CheckBox_Wylaczone.TabIndex = 7
        Me.CheckBox_Wylaczone.Text = "Wyłącz SMTP (poczta przez program pocztowy)"
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Zapisz.Image = My.Resources.Resources.ZAPISZ_OK
        Me.Button_Zapisz.Location = New System.Drawing.Point(290, 222)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zapisz.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button_Zapisz, "Zapisz i zamknij")
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.Image = My.Resources.Resources.ZAMKNIJ
        Me.Button_Zamknij.Location = New System.Drawing.Point(333, 222)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zamknij.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Button_Zamknij, "Zamknij")
        '
        'Form_Poczta_SMTP_Ustawienia
        '
        Me.AcceptButton = Me.Button_Zapisz
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Button_Zamknij
        Me.ClientSize = New System.Drawing.Size(382, 271)
        Me.Controls.Add(Me.Label_eMail)
        Me.Controls.Add(Me.TextBox_eMail)
        Me.Controls.Add(Me.Label_Host)
        Me.Controls.Add(Me.TextBox_Host)
        Me.Controls.Add(Me.Label_Port)
        Me.Controls.Add(Me.TextBox_Port)
        Me.Controls.Add(Me.Label_Login)
        Me.Controls.Add(Me.TextBox_Login)
        Me.Controls.Add(Me.Label_Haslo)
        Me.Controls.Add(Me.TextBox_Haslo)
        Me.Controls.Add(Me.CheckBox_Uwierzytelnianie)
        Me.Controls.Add(Me.CheckBox_SSL)
        Me.Controls.Add(Me.CheckBox_Wylaczone)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Poczta_SMTP_Ustawienia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ustawienia poczty SMTP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_eMail As System.Windows.Forms.Label
    Public WithEvents TextBox_eMail As System.Windows.Forms.TextBox
    Friend WithEvents Label_Host As System.Windows.Forms.Label
    Public WithEvents TextBox_Host As System.Windows.Forms.TextBox
    Friend WithEvents Label_Port As System.Windows.Forms.Label
    Public WithEvents TextBox_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label_Login As System.Windows.Forms.Label
    Public WithEvents TextBox_Login As System.Windows.Forms.TextBox
    Friend WithEvents Label_Haslo As System.Windows.Forms.Label
    Public WithEvents TextBox_Haslo As System.Windows.Forms.TextBox
    Public WithEvents CheckBox_Uwierzytelnianie As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox_SSL As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox_Wylaczone As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
