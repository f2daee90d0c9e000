<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Zmiana_Hasla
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
        Me.Label_Operator = New System.Windows.Forms.Label()
        Me.TextBox_Operator = New System.Windows.Forms.TextBox()
        Me.Label_Haslo_Stare = New System.Windows.Forms.Label()
        Me.TextBox_Haslo_Stare = New System.Windows.Forms.TextBox()
        Me.Label_Haslo_Nowe = New System.Windows.Forms.Label()
        Me.TextBox_Haslo_Nowe = New System.Windows.Forms.TextBox()
        Me.Label_Haslo_Nowe2 = New System.Windows.Forms.Label()
        Me.TextBox_Haslo_Nowe2 = New System.Windows.Forms.TextBox()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label_Operator
        '
        Me.Label_Operator.AutoSize = True
        Me.Label_Operator.BackColor = System.Drawing.Color.Transparent
        Me.Label_Operator.Location = New System.Drawing.Point(12, 15)
        Me.Label_Operator.Name = "Label_Operator"
        Me.Label_Operator.Text = "Operator :"
        '
        'TextBox_Operator
        '
        Me.TextBox_Operator.Location = New System.Drawing.Point(170, 12)
        Me.TextBox_Operator.Name = "TextBox_Operator"
        Me.TextBox_Operator.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Operator.TabIndex = 0
        '
        'Label_Haslo_Stare
        '
        Me.Label_Haslo_Stare.AutoSize = True
        Me.Label_Haslo_Stare.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo_Stare.Location = New System.Drawing.Point(12, 41)
        Me.Label_Haslo_Stare.Name = "Label_Haslo_Stare"
        Me.Label_Haslo_Stare.Text = "Stare hasło :"
        '
        'TextBox_Haslo_Stare
        '
        Me.TextBox_Haslo_Stare.Location = New System.Drawing.Point(170, 38)
        Me.TextBox_Haslo_Stare.Name = "TextBox_Haslo_Stare"
        Me.TextBox_Haslo_Stare.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo_Stare.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Haslo_Stare.TabIndex = 1
        '
        'Label_Haslo_Nowe
        '
        Me.Label_Haslo_Nowe.AutoSize = True
        Me.Label_Haslo_Nowe.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo_Nowe.Location = New System.Drawing.Point(12, 67)
        Me.Label_Haslo_Nowe.Name = "Label_Haslo_Nowe"
        Me.Label_Haslo_Nowe.Text = "Nowe hasło :"
        '
        'TextBox_Haslo_Nowe
        '
        Me.TextBox_Haslo_Nowe.Location = New System.Drawing.Point(170, 64)
        Me.TextBox_Haslo_Nowe.Name = "TextBox_Haslo_Nowe"
        Me.TextBox_Haslo_Nowe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo_Nowe.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Haslo_Nowe.TabIndex = 2
        '
        'Label_Haslo_Nowe2
        '
        Me.Label_Haslo_Nowe2.AutoSize = True
        Me.Label_Haslo_Nowe2.BackColor = System.Drawing.Color.Transparent
        Me.Label_Haslo_Nowe2.Location = New System.Drawing.Point(12, 93)
        Me.Label_Haslo_Nowe2.Name = "Label_Haslo_Nowe2"
        Me.Label_Haslo_Nowe2.Text = "Powtórz nowe hasło :"
        '
        'TextBox_Haslo_Nowe2
        '
        Me.TextBox_Haslo_Nowe2.Location = New System.Drawing.Point(170, 90)
        Me.TextBox_Haslo_Nowe2.Name = "TextBox_Haslo_Nowe2"
        Me.TextBox_Haslo_Nowe2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo_Nowe2.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Haslo_Nowe2.TabIndex = 3
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.Image = My.Resources.Resources.ZAPISZ_OK
        Me.Button_Zapisz.Location = New System.Drawing.Point(290, 124)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zapisz.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Button_Zapisz, "Zapisz i zamknij")
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.Image = My.Resources.Resources.ZAMKNIJ
        Me.Button_Zamknij.Location = New System.Drawing.Point(333, 124)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zamknij.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Button_Zamknij, "Zamknij")
        '
        'Form_Zmiana_Hasla
        '
        Me.AcceptButton = Me.Button_Zapisz
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Button_Zamknij
        Me.ClientSize = New System.Drawing.Size(382, 173)
        Me.Controls.Add(Me.Label_Operator)
        Me.Controls.Add(Me.TextBox_Operator)
        Me.Controls.Add(Me.Label_Haslo_Stare)
        Me.Controls.Add(Me.TextBox_Haslo_Stare)
        Me.Controls.Add(Me.Label_Haslo_Nowe)
        Me.Controls.Add(Me.TextBox_Haslo_Nowe)
        Me.Controls.Add(Me.Label_Haslo_Nowe2)
        Me.Controls.Add(Me.TextBox_Haslo_Nowe2)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Zmiana_Hasla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zmiana hasła"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Operator As System.Windows.Forms.Label
    Public WithEvents TextBox_Operator As System.Windows.Forms.TextBox
    Friend WithEvents Label_Haslo_Stare As System.Windows.Forms.Label
    Public WithEvents TextBox_Haslo_Stare As System.Windows.Forms.TextBox
    Friend WithEvents Label_Haslo_Nowe As System.Windows.Forms.Label
    Public WithEvents TextBox_Haslo_Nowe As System.Windows.Forms.TextBox
    Friend WithEvents Label_Haslo_Nowe2 As System.Windows.Forms.Label
    Public WithEvents TextBox_Haslo_Nowe2 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
