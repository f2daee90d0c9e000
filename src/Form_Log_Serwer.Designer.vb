<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Log_Serwer
    Inherits System.Windows.Forms.Form

    'Formularz przesłania metodę Dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta systemu Windows Forms
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta systemu Windows Forms
    'Można to modyfikować, używając Projektanta systemu Windows Forms. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Log_Serwer))
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.RadioButton_WWW = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LL = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_UnPacker = New System.Windows.Forms.TextBox()
        Me.TextBox_Aktualizacja = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_LL = New System.Windows.Forms.TextBox()
        Me.TextBox_Baza_KNF = New System.Windows.Forms.TextBox()
        Me.TextBox_Baza = New System.Windows.Forms.TextBox()
        Me.Label_Baza_konfiguracyjna = New System.Windows.Forms.Label()
        Me.Label_Baza_firmowa = New System.Windows.Forms.Label()
        Me.RadioButton_SQL = New System.Windows.Forms.RadioButton()
        Me.TextBox_Serwer = New System.Windows.Forms.TextBox()
        Me.RadioButton_NT = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_User = New System.Windows.Forms.TextBox()
        Me.TextBox_Haslo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_TestujSQL = New System.Windows.Forms.Button()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Serwer = New System.Windows.Forms.TabPage()
        Me.TabPage_Bazy = New System.Windows.Forms.TabPage()
        Me.TabPage_Aktualizacje = New System.Windows.Forms.TabPage()
        Me.TabPage_Dodatkowe = New System.Windows.Forms.TabPage()
        Me.DGV_Dodatkowe = New System.Windows.Forms.DataGridView()
        Me.DGV_Dodatkowe_OPIS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dodatkowe_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox_Nakladka_Haslo = New System.Windows.Forms.TextBox()
        Me.TextBox_Nakladka_Operator = New System.Windows.Forms.TextBox()
        Me.Label_Nakladka_Operator = New System.Windows.Forms.Label()
        Me.Label_Nakladka_Haslo = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Serwer.SuspendLayout()
        Me.TabPage_Bazy.SuspendLayout()
        Me.TabPage_Aktualizacje.SuspendLayout()
        Me.TabPage_Dodatkowe.SuspendLayout()
        CType(Me.DGV_Dodatkowe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.Image = My.Resources.Resources.ZAMKNIJ
        Me.Button_Zamknij.Location = New System.Drawing.Point(359, 213)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zamknij.TabIndex = 10
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Zamknij, "Zamknij")
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(129, 225)
        Me.ProgressBar1.MarqueeAnimationSpeed = 20
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(181, 18)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 22
        Me.ProgressBar1.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'RadioButton_WWW
        '
        Me.RadioButton_WWW.Checked = True
        Me.RadioButton_WWW.Location = New System.Drawing.Point(18, 42)
        Me.RadioButton_WWW.Name = "RadioButton_WWW"
        Me.RadioButton_WWW.Size = New System.Drawing.Size(105, 24)
        Me.RadioButton_WWW.TabIndex = 12
        Me.RadioButton_WWW.TabStop = True
        Me.RadioButton_WWW.Text = "Lokalizacja FTP"
        Me.RadioButton_WWW.UseVisualStyleBackColor = True
        '
        'RadioButton_LL
        '
        Me.RadioButton_LL.AutoSize = True
        Me.RadioButton_LL.Location = New System.Drawing.Point(18, 19)
        Me.RadioButton_LL.Name = "RadioButton_LL"
        Me.RadioButton_LL.Size = New System.Drawing.Size(115, 17)
        Me.RadioButton_LL.TabIndex = 11
        Me.RadioButton_LL.Text = "Lokalizacja lokalna"
        Me.RadioButton_LL.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_UnPacker)
        Me.GroupBox2.Controls.Add(Me.TextBox_Aktualizacja)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(363, 111)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "                                "
        '
        'TextBox_UnPacker
        '
        Me.TextBox_UnPacker.Location = New System.Drawing.Point(10, 85)
        Me.TextBox_UnPacker.Name = "TextBox_UnPacker"
        Me.TextBox_UnPacker.Size = New System.Drawing.Size(347, 20)
        Me.TextBox_UnPacker.TabIndex = 7
        Me.TextBox_UnPacker.Text = "ftp://ftp.vendor.example/Instalki_Inne/"
        '
        'TextBox_Aktualizacja
        '
        Me.TextBox_Aktualizacja.Location = New System.Drawing.Point(10, 37)
        Me.TextBox_Aktualizacja.Name = "TextBox_Aktualizacja"
        Me.TextBox_Aktualizacja.Size = New System.Drawing.Size(347, 20)
        Me.TextBox_Aktualizacja.TabIndex = 6
        Me.TextBox_Aktualizacja.Text = "ftp://ftp.vendor.example/Aplikacje/"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Nakładka : "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "UnPacker :"
        '
        'TextBox_LL
        '
        Me.TextBox_LL.Enabled = False
        Me.TextBox_LL.Location = New System.Drawing.Point(139, 18)
        Me.TextBox_LL.Name = "TextBox_LL"
        Me.TextBox_LL.Size = New System.Drawing.Size(226, 20)
        Me.TextBox_LL.TabIndex = 10
        Me.TextBox_LL.Text = "\\folder\JK_Nakladki"
        '
        'TextBox_Baza_KNF
        '
        Me.TextBox_Baza_KNF.Location = New System.Drawing.Point(18, 39)
        Me.TextBox_Baza_KNF.Name = "TextBox_Baza_KNF"
        Me.TextBox_Baza_KNF.Size = New System.Drawing.Size(348, 20)
        Me.TextBox_Baza_KNF.TabIndex = 6
        Me.TextBox_Baza_KNF.Text = "CDN_KNF_Konfiguracja"
        '
        'TextBox_Baza
        '
        Me.TextBox_Baza.Location = New System.Drawing.Point(18, 109)
        Me.TextBox_Baza.Name = "TextBox_Baza"
        Me.TextBox_Baza.Size = New System.Drawing.Size(348, 20)
        Me.TextBox_Baza.TabIndex = 7
        Me.TextBox_Baza.Text = "CDN_Demo"
        '
        'Label_Baza_konfiguracyjna
        '
        Me.Label_Baza_konfiguracyjna.AutoSize = True
        Me.Label_Baza_konfiguracyjna.Location = New System.Drawing.Point(15, 23)
        Me.Label_Baza_konfiguracyjna.Name = "Label_Baza_konfiguracyjna"
        Me.Label_Baza_konfiguracyjna.Size = New System.Drawing.Size(109, 13)
        Me.Label_Baza_konfiguracyjna.TabIndex = 8
        Me.Label_Baza_konfiguracyjna.Text = "Baza konfiguracyjna :"
        '
        'Label_Baza_firmowa
        '
        Me.Label_Baza_firmowa.AutoSize = True
        Me.Label_Baza_firmowa.Location = New System.Drawing.Point(15, 93)
        Me.Label_Baza_firmowa.Name = "Label_Baza_firmowa"
        Me.Label_Baza_firmowa.Size = New System.Drawing.Size(79, 13)
        Me.Label_Baza_firmowa.TabIndex = 9
        Me.Label_Baza_firmowa.Text = "Baza firmowa : "
        '
        'RadioButton_SQL
        '
        Me.RadioButton_SQL.Location = New System.Drawing.Point(19, 72)
        Me.RadioButton_SQL.Name = "RadioButton_SQL"
        Me.RadioButton_SQL.Size = New System.Drawing.Size(118, 24)
        Me.RadioButton_SQL.TabIndex = 3
        Me.RadioButton_SQL.Text = "Autentykacja SQL"
        Me.RadioButton_SQL.UseVisualStyleBackColor = True
        '
        'TextBox_Serwer
        '
        Me.TextBox_Serwer.Location = New System.Drawing.Point(116, 15)
        Me.TextBox_Serwer.Name = "TextBox_Serwer"
        Me.TextBox_Serwer.Size = New System.Drawing.Size(241, 20)
        Me.TextBox_Serwer.TabIndex = 1
        Me.TextBox_Serwer.Text = "localhost\cdn_optima"
        '
        'RadioButton_NT
        '
        Me.RadioButton_NT.AutoSize = True
        Me.RadioButton_NT.Checked = True
        Me.RadioButton_NT.Location = New System.Drawing.Point(19, 49)
        Me.RadioButton_NT.Name = "RadioButton_NT"
        Me.RadioButton_NT.Size = New System.Drawing.Size(105, 17)
        Me.RadioButton_NT.TabIndex = 2
        Me.RadioButton_NT.TabStop = True
        Me.RadioButton_NT.Text = "Autentykacja NT"
        Me.RadioButton_NT.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(56, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Serwer : "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_User)
        Me.GroupBox1.Controls.Add(Me.TextBox_Haslo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(9, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(363, 78)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "                                "
        '
        'TextBox_User
        '
        Me.TextBox_User.Location = New System.Drawing.Point(107, 19)
        Me.TextBox_User.Name = "TextBox_User"
        Me.TextBox_User.Size = New System.Drawing.Size(241, 20)
        Me.TextBox_User.TabIndex = 4
        '
        'TextBox_Haslo
        '
        Me.TextBox_Haslo.Location = New System.Drawing.Point(107, 47)
        Me.TextBox_Haslo.Name = "TextBox_Haslo"
        Me.TextBox_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo.Size = New System.Drawing.Size(241, 20)
        Me.TextBox_Haslo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Hasło : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Użytkownik :"
        '
        'Button_TestujSQL
        '
        Me.Button_TestujSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_TestujSQL.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_TestujSQL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_TestujSQL.Image = My.Resources.Resources.PIORUN
        Me.Button_TestujSQL.Location = New System.Drawing.Point(7, 213)
        Me.Button_TestujSQL.Name = "Button_TestujSQL"
        Me.Button_TestujSQL.Size = New System.Drawing.Size(111, 37)
        Me.Button_TestujSQL.TabIndex = 8
        Me.Button_TestujSQL.Text = "Test połączenia"
        Me.Button_TestujSQL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_TestujSQL, "Testuj połączenie")
        Me.Button_TestujSQL.UseVisualStyleBackColor = True
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Zapisz.Enabled = False
        Me.Button_Zapisz.Image = My.Resources.Resources.ZAPISZ_OK
        Me.Button_Zapisz.Location = New System.Drawing.Point(316, 213)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zapisz.TabIndex = 9
        Me.Button_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button_Zapisz, "Zapisz i zamknij")
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Serwer)
        Me.TabControl1.Controls.Add(Me.TabPage_Bazy)
        Me.TabControl1.Controls.Add(Me.TabPage_Aktualizacje)
        Me.TabControl1.Controls.Add(Me.TabPage_Dodatkowe)
        Me.TabControl1.Location = New System.Drawing.Point(7, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(389, 195)
        Me.TabControl1.TabIndex = 24
        '
        'TabPage_Serwer
        '
        Me.TabPage_Serwer.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.TabPage_Serwer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage_Serwer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage_Serwer.Controls.Add(Me.RadioButton_SQL)
        Me.TabPage_Serwer.Controls.Add(Me.TextBox_Serwer)
        Me.TabPage_Serwer.Controls.Add(Me.GroupBox1)
        Me.TabPage_Serwer.Controls.Add(Me.RadioButton_NT)
        Me.TabPage_Serwer.Controls.Add(Me.Label1)
        Me.TabPage_Serwer.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Serwer.Name = "TabPage_Serwer"
        Me.TabPage_Serwer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Serwer.Size = New System.Drawing.Size(381, 169)
        Me.TabPage_Serwer.TabIndex = 2
        Me.TabPage_Serwer.Text = "Serwer"
        Me.TabPage_Serwer.UseVisualStyleBackColor = True
        '
        'TabPage_Bazy
        '
        Me.TabPage_Bazy.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.TabPage_Bazy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage_Bazy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage_Bazy.Controls.Add(Me.TextBox_Baza_KNF)
        Me.TabPage_Bazy.Controls.Add(Me.Label_Baza_konfiguracyjna)
        Me.TabPage_Bazy.Controls.Add(Me.TextBox_Baza)
        Me.TabPage_Bazy.Controls.Add(Me.Label_Baza_firmowa)
        Me.TabPage_Bazy.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Bazy.Name = "TabPage_Bazy"
        Me.TabPage_Bazy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Bazy.Size = New System.Drawing.Size(381, 169)
        Me.TabPage_Bazy.TabIndex = 1
        Me.TabPage_Bazy.Text = "Bazy"
        Me.TabPage_Bazy.UseVisualStyleBackColor = True
        '
        'TabPage_Aktualizacje
        '
        Me.TabPage_Aktualizacje.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.TabPage_Aktualizacje.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage_Aktualizacje.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage_Aktualizacje.Controls.Add(Me.RadioButton_LL)
        Me.TabPage_Aktualizacje.Controls.Add(Me.RadioButton_WWW)
        Me.TabPage_Aktualizacje.Controls.Add(Me.TextBox_LL)
        Me.TabPage_Aktualizacje.Controls.Add(Me.GroupBox2)
        Me.TabPage_Aktualizacje.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Aktualizacje.Name = "TabPage_Aktualizacje"
        Me.TabPage_Aktualizacje.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Aktualizacje.Size = New System.Drawing.Size(381, 169)
        Me.TabPage_Aktualizacje.TabIndex = 3
        Me.TabPage_Aktualizacje.Text = "Aktualizacje"
        Me.TabPage_Aktualizacje.UseVisualStyleBackColor = True
        '
        'TabPage_Dodatkowe
        '
        Me.TabPage_Dodatkowe.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.TabPage_Dodatkowe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage_Dodatkowe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage_Dodatkowe.Controls.Add(Me.DGV_Dodatkowe)
        Me.TabPage_Dodatkowe.Controls.Add(Me.TextBox_Nakladka_Haslo)
        Me.TabPage_Dodatkowe.Controls.Add(Me.TextBox_Nakladka_Operator)
        Me.TabPage_Dodatkowe.Controls.Add(Me.Label_Nakladka_Operator)
        Me.TabPage_Dodatkowe.Controls.Add(Me.Label_Nakladka_Haslo)
        Me.TabPage_Dodatkowe.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Dodatkowe.Name = "TabPage_Dodatkowe"
        Me.TabPage_Dodatkowe.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Dodatkowe.Size = New System.Drawing.Size(381, 169)
        Me.TabPage_Dodatkowe.TabIndex = 4
        Me.TabPage_Dodatkowe.Text = "Dodatkowe"
        Me.TabPage_Dodatkowe.UseVisualStyleBackColor = True
        '
        'DGV_Dodatkowe
        '
        Me.DGV_Dodatkowe.AllowUserToAddRows = False
        Me.DGV_Dodatkowe.AllowUserToDeleteRows = False
        Me.DGV_Dodatkowe.AllowUserToResizeRows = False
        Me.DGV_Dodatkowe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Dodatkowe.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Dodatkowe.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Dodatkowe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Dodatkowe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dodatkowe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Dodatkowe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Dodatkowe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Dodatkowe_OPIS, Me.DGV_Dodatkowe_Wartosc})
        Me.DGV_Dodatkowe.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Dodatkowe.Location = New System.Drawing.Point(6, 58)
        Me.DGV_Dodatkowe.MultiSelect = False
        Me.DGV_Dodatkowe.Name = "DGV_Dodatkowe"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dodatkowe.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Dodatkowe.RowHeadersVisible = False
        Me.DGV_Dodatkowe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Dodatkowe.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Dodatkowe.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dodatkowe.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dodatkowe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Dodatkowe.Size = New System.Drawing.Size(365, 101)
        Me.DGV_Dodatkowe.TabIndex = 14
        '
        'DGV_Dodatkowe_OPIS
        '
        Me.DGV_Dodatkowe_OPIS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dodatkowe_OPIS.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Dodatkowe_OPIS.HeaderText = "Opis"
        Me.DGV_Dodatkowe_OPIS.Name = "DGV_Dodatkowe_OPIS"
        Me.DGV_Dodatkowe_OPIS.ReadOnly = True
        Me.DGV_Dodatkowe_OPIS.Width = 53
        '
        'DGV_Dodatkowe_Wartosc
        '
        Me.DGV_Dodatkowe_Wartosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Dodatkowe_Wartosc.HeaderText = "Wartość"
        Me.DGV_Dodatkowe_Wartosc.Name = "DGV_Dodatkowe_Wartosc"
        '
        'TextBox_Nakladka_Haslo
        '
        Me.TextBox_Nakladka_Haslo.Location = New System.Drawing.Point(155, 32)
        Me.TextBox_Nakladka_Haslo.Name = "TextBox_Nakladka_Haslo"
        Me.TextBox_Nakladka_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Nakladka_Haslo.Size = New System.Drawing.Size(216, 20)
        Me.TextBox_Nakladka_Haslo.TabIndex = 11
        Me.TextBox_Nakladka_Haslo.Text = "<HASLO_OPERATORA>"
        '
        'TextBox_Nakladka_Operator
        '
        Me.TextBox_Nakladka_Operator.Location = New System.Drawing.Point(155, 6)
        Me.TextBox_Nakladka_Operator.Name = "TextBox_Nakladka_Operator"
        Me.TextBox_Nakladka_Operator.Size = New System.Drawing.Size(216, 20)
        Me.TextBox_Nakladka_Operator.TabIndex = 10
        Me.TextBox_Nakladka_Operator.Text = "ADMIN_NAKLADKA"
        '
        'Label_Nakladka_Operator
        '
        Me.Label_Nakladka_Operator.AutoSize = True
        Me.Label_Nakladka_Operator.Location = New System.Drawing.Point(3, 9)
        Me.Label_Nakladka_Operator.Name = "Label_Nakladka_Operator"
        Me.Label_Nakladka_Operator.Size = New System.Drawing.Size(110, 13)
        Me.Label_Nakladka_Operator.TabIndex = 12
        Me.Label_Nakladka_Operator.Text = "Operator dla nakładki"
        '
        'Label_Nakladka_Haslo
        '
        Me.Label_Nakladka_Haslo.AutoSize = True
        Me.Label_Nakladka_Haslo.Location = New System.Drawing.Point(3, 35)
        Me.Label_Nakladka_Haslo.Name = "Label_Nakladka_Haslo"
        Me.Label_Nakladka_Haslo.Size = New System.Drawing.Size(146, 13)
        Me.Label_Nakladka_Haslo.TabIndex = 13
        Me.Label_Nakladka_Haslo.Text = "Hasło operatora dla nakładki"
        '
        'Form_Log_Serwer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(403, 255)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.Button_TestujSQL)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(409, 279)
        Me.Name = "Form_Log_Serwer"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "Ustalenie parametrów początkowych"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Serwer.ResumeLayout(False)
        Me.TabPage_Serwer.PerformLayout()
        Me.TabPage_Bazy.ResumeLayout(False)
        Me.TabPage_Bazy.PerformLayout()
        Me.TabPage_Aktualizacje.ResumeLayout(False)
        Me.TabPage_Aktualizacje.PerformLayout()
        Me.TabPage_Dodatkowe.ResumeLayout(False)
        Me.TabPage_Dodatkowe.PerformLayout()
        CType(Me.DGV_Dodatkowe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
    Public WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Serwer As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_SQL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_NT As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_User As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Haslo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Baza_KNF As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Baza As System.Windows.Forms.TextBox
    Friend WithEvents Button_TestujSQL As System.Windows.Forms.Button
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents TextBox_Aktualizacja As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_UnPacker As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_LL As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_WWW As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_LL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Bazy As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Serwer As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Aktualizacje As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Dodatkowe As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_Nakladka_Haslo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Nakladka_Operator As System.Windows.Forms.TextBox
    Friend WithEvents Label_Nakladka_Operator As System.Windows.Forms.Label
    Friend WithEvents Label_Nakladka_Haslo As System.Windows.Forms.Label
    Private WithEvents DGV_Dodatkowe As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Dodatkowe_OPIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dodatkowe_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Label_Baza_konfiguracyjna As System.Windows.Forms.Label
    Public WithEvents Label_Baza_firmowa As System.Windows.Forms.Label
End Class
