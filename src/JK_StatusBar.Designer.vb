<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JK_StatusBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JK_StatusBar))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TS_Srodkowy = New System.Windows.Forms.ToolStrip
        Me.TS_Lewy = New System.Windows.Forms.ToolStrip
        Me.TSP1 = New System.Windows.Forms.ToolStripProgressBar
        Me.TSL_Status = New System.Windows.Forms.ToolStripLabel
        Me.TS_Prawy = New System.Windows.Forms.ToolStrip
        Me.TSB_Autor = New System.Windows.Forms.ToolStripButton
        Me.TSB_Konfig = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSMI_Opcje = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Konfiguracja = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_UstawieniaSMTP = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_ZmianaHasla = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_ZmianaJezyka = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_PL = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_DE = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_EN = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_RU = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMI_Aktualizacja = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Poczta = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_WWW = New System.Windows.Forms.ToolStripMenuItem
        Me.TSB_Pomoc = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TS_Lewy.SuspendLayout()
        Me.TS_Prawy.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.TS_Srodkowy, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TS_Lewy, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TS_Prawy, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(487, 29)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'TS_Srodkowy
        '
        Me.TS_Srodkowy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TS_Srodkowy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Srodkowy.Location = New System.Drawing.Point(392, 0)
        Me.TS_Srodkowy.Name = "TS_Srodkowy"
        Me.TS_Srodkowy.Size = New System.Drawing.Size(34, 29)
        Me.TS_Srodkowy.TabIndex = 15
        Me.TS_Srodkowy.Text = "ToolStrip3"
        Me.TS_Srodkowy.Visible = False
        '
        'TS_Lewy
        '
        Me.TS_Lewy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TS_Lewy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Lewy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSP1, Me.TSL_Status})
        Me.TS_Lewy.Location = New System.Drawing.Point(0, 0)
        Me.TS_Lewy.Name = "TS_Lewy"
        Me.TS_Lewy.Size = New System.Drawing.Size(378, 29)
        Me.TS_Lewy.TabIndex = 9
        Me.TS_Lewy.Text = "ToolStrip3"
        '
        'TSP1
        '
        Me.TSP1.Name = "TSP1"
        Me.TSP1.Size = New System.Drawing.Size(100, 26)
        Me.TSP1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TSP1.Visible = False
        '
        'TSL_Status
        '
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Size = New System.Drawing.Size(38, 26)
        Me.TSL_Status.Text = "Status"
        '
        'TS_Prawy
        '
        Me.TS_Prawy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TS_Prawy.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TS_Prawy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Autor, Me.TSB_Konfig, Me.TSB_Pomoc})
        Me.TS_Prawy.Location = New System.Drawing.Point(378, 0)
        Me.TS_Prawy.Name = "TS_Prawy"
        Me.TS_Prawy.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TS_Prawy.Size = New System.Drawing.Size(109, 29)
        Me.TS_Prawy.TabIndex = 10
        Me.TS_Prawy.Text = "ToolStrip6"
        '
        'TSB_Autor
        '
        Me.TSB_Autor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Autor.Image = CType(resources.GetObject("TSB_Autor.Image"), System.Drawing.Image)
        Me.TSB_Autor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Autor.Name = "TSB_Autor"
        Me.TSB_Autor.Size = New System.Drawing.Size(23, 26)
        Me.TSB_Autor.Text = "Autor"
        Me.TSB_Autor.ToolTipText = "O autorze"
        '
        'TSB_Konfig
        '
        Me.TSB_Konfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Konfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Opcje, Me.TSMI_Konfiguracja, Me.TSMI_UstawieniaSMTP, Me.TSMI_ZmianaHasla, Me.TSMI_ZmianaJezyka, Me.ToolStripSeparator1, Me.TSMI_Aktualizacja, Me.TSMI_Poczta, Me.TSMI_WWW})
        Me.TSB_Konfig.Image = My.Resources.Resources.opcje_16x16
        Me.TSB_Konfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Konfig.Name = "TSB_Konfig"
        Me.TSB_Konfig.Size = New System.Drawing.Size(29, 26)
        Me.TSB_Konfig.Text = "Konfiguracja"
        Me.TSB_Konfig.ToolTipText = "Konfiguracja, aktualizacja i inne ..."
        '
        'TSMI_Opcje
        '
        Me.TSMI_Opcje.Image = My.Resources.Resources.opcje_16x16
        Me.TSMI_Opcje.Name = "TSMI_Opcje"
        Me.TSMI_Opcje.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_Opcje.Text = "Opcje programu"
        '
        'TSMI_Konfiguracja
        '
        Me.TSMI_Konfiguracja.Image = My.Resources.Resources.KONFIGURACJA_16x16
        Me.TSMI_Konfiguracja.Name = "TSMI_Konfiguracja"
        Me.TSMI_Konfiguracja.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_Konfiguracja.Text = "Konfiguracja programu"
        '
        'TSMI_UstawieniaSMTP
        '
        Me.TSMI_UstawieniaSMTP.Image = My.Resources.Resources.ustawienia_poczty_16x16x32bit
        Me.TSMI_UstawieniaSMTP.Name = "TSMI_UstawieniaSMTP"
        Me.TSMI_UstawieniaSMTP.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_UstawieniaSMTP.Text = "Ustawienia poczty SMTP"
        Me.TSMI_UstawieniaSMTP.Visible = False
        '
        'TSMI_ZmianaHasla
        '
        Me.TSMI_ZmianaHasla.Image = My.Resources.Resources.KLUCZE_win_16X16
        Me.TSMI_ZmianaHasla.Name = "TSMI_ZmianaHasla"
        Me.TSMI_ZmianaHasla.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_ZmianaHasla.Text = "Zmiana hasła"
        Me.TSMI_ZmianaHasla.Visible = False
        '
        'TSMI_ZmianaJezyka
        '
        Me.TSMI_ZmianaJezyka.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_PL, Me.TSMI_DE, Me.TSMI_EN, Me.TSMI_RU})
        Me.TSMI_ZmianaJezyka.Name = "TSMI_ZmianaJezyka"
        Me.TSMI_ZmianaJezyka.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_ZmianaJezyka.Text = "Zmiana języka"
        Me.TSMI_ZmianaJezyka.Visible = False
        '
        'TSMI_PL
        '
        Me.TSMI_PL.Name = "TSMI_PL"
        Me.TSMI_PL.Size = New System.Drawing.Size(99, 22)
        Me.TSMI_PL.Text = "PL"
        '
        'TSMI_DE
        '
        Me.TSMI_DE.Name = "TSMI_DE"
        Me.TSMI_DE.Size = New System.Drawing.Size(99, 22)
        Me.TSMI_DE.Text = "DE"
        Me.TSMI_DE.Visible = False
        '
        'TSMI_EN
        '
        Me.TSMI_EN.Name = "TSMI_EN"
        Me.TSMI_EN.Size = New System.Drawing.Size(99, 22)
        Me.TSMI_EN.Text = "EN"
        Me.TSMI_EN.Visible = False
        '
        'TSMI_RU
        '
        Me.TSMI_RU.Name = "TSMI_RU"
        Me.TSMI_RU.Size = New System.Drawing.Size(99, 22)
        Me.TSMI_RU.Text = "RU"
        Me.TSMI_RU.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(215, 6)
        '
        'TSMI_Aktualizacja
        '
        Me.TSMI_Aktualizacja.Image = My.Resources.Resources.Setup_Install_16x16
        Me.TSMI_Aktualizacja.Name = "TSMI_Aktualizacja"
        Me.TSMI_Aktualizacja.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_Aktualizacja.Text = "Sprawdź czy są aktualizacje"
        '
        'TSMI_Poczta
        '
        Me.TSMI_Poczta.Image = My.Resources.Resources.koperta_zamknieta_16x16x32bit
        Me.TSMI_Poczta.Name = "TSMI_Poczta"
        Me.TSMI_Poczta.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_Poczta.Text = "Zgłoś błąd programu"
        '
        'TSMI_WWW
        '
        Me.TSMI_WWW.Image = My.Resources.Resources.www_16x16x32
        Me.TSMI_WWW.Name = "TSMI_WWW"
        Me.TSMI_WWW.Size = New System.Drawing.Size(218, 22)
        Me.TSMI_WWW.Text = "Strona WWW"
        '
        'TSB_Pomoc
        '
        Me.TSB_Pomoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSB_Pomoc.Image = My.Resources.Resources.POMOC16x16
        Me.TSB_Pomoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Pomoc.Name = "TSB_Pomoc"
        Me.TSB_Pomoc.Size = New System.Drawing.Size(23, 26)
        Me.TSB_Pomoc.Text = "ToolStripButton1"
        Me.TSB_Pomoc.Visible = False
        '
        'JK_StatusBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "JK_StatusBar"
        Me.Size = New System.Drawing.Size(487, 29)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TS_Lewy.ResumeLayout(False)
        Me.TS_Lewy.PerformLayout()
        Me.TS_Prawy.ResumeLayout(False)
        Me.TS_Prawy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TSMI_Konfiguracja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_ZmianaHasla As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_ZmianaJezyka As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSB_Autor As System.Windows.Forms.ToolStripButton
    Public WithEvents TSB_Konfig As System.Windows.Forms.ToolStripDropDownButton
    Public WithEvents TSB_Pomoc As System.Windows.Forms.ToolStripButton
    Public WithEvents TSMI_PL As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_DE As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_EN As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_RU As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TS_Lewy As System.Windows.Forms.ToolStrip
    Public WithEvents TS_Prawy As System.Windows.Forms.ToolStrip
    Public WithEvents TS_Srodkowy As System.Windows.Forms.ToolStrip
    Public WithEvents TSMI_Poczta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_Aktualizacja As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_WWW As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSP1 As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMI_Opcje As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TSMI_UstawieniaSMTP As System.Windows.Forms.ToolStripMenuItem

End Class
