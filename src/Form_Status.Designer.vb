<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Status
    Inherits JK_Biblioteka_1.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Status))
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button_Piorun = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DGV_Status = New System.Windows.Forms.DataGridView()
        Me.DGV_COLUMN_OPIS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Drukuj = New System.Windows.Forms.Button()
        Me.Button_WyslijPoczte = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DGV_Status, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Zamknij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.Enabled = False
        Me.Button_Zamknij.Image = My.Resources.Resources.OK
        Me.Button_Zamknij.Location = New System.Drawing.Point(571, 208)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(37, 37)
        Me.Button_Zamknij.TabIndex = 1
        Me.Button_Zamknij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(203, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(319, 37)
        Me.Label1.TabIndex = 22
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Location = New System.Drawing.Point(35, 212)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(119, 30)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Pokaż tylko błędy i ostrzeżenia"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Button_Piorun
        '
        Me.Button_Piorun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Piorun.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Piorun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Piorun.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Piorun.Enabled = False
        Me.Button_Piorun.Image = My.Resources.Resources.PIORUN
        Me.Button_Piorun.Location = New System.Drawing.Point(528, 208)
        Me.Button_Piorun.Name = "Button_Piorun"
        Me.Button_Piorun.Size = New System.Drawing.Size(37, 37)
        Me.Button_Piorun.TabIndex = 2
        Me.Button_Piorun.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Piorun.UseVisualStyleBackColor = True
        Me.Button_Piorun.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DGV_Status, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(604, 197)
        Me.TableLayoutPanel1.TabIndex = 25
        '
        'DGV_Status
        '
        Me.DGV_Status.AllowUserToAddRows = False
        Me.DGV_Status.AllowUserToDeleteRows = False
        Me.DGV_Status.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Status.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_Status.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DGV_Status.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Status.ColumnHeadersVisible = False
        Me.DGV_Status.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_COLUMN_OPIS})
        Me.DGV_Status.Location = New System.Drawing.Point(6, 6)
        Me.DGV_Status.Name = "DGV_Status"
        Me.DGV_Status.ReadOnly = True
        Me.DGV_Status.RowHeadersVisible = False
        Me.DGV_Status.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Status.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Status.Size = New System.Drawing.Size(592, 185)
        Me.DGV_Status.TabIndex = 0
        '
        'DGV_COLUMN_OPIS
        '
        Me.DGV_COLUMN_OPIS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_COLUMN_OPIS.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGV_COLUMN_OPIS.HeaderText = "Opis"
        Me.DGV_COLUMN_OPIS.Name = "DGV_COLUMN_OPIS"
        Me.DGV_COLUMN_OPIS.ReadOnly = True
        '
        'Button_Drukuj
        '
        Me.Button_Drukuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Drukuj.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_Drukuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Drukuj.Image = My.Resources.Resources.DRUKUJ
        Me.Button_Drukuj.Location = New System.Drawing.Point(160, 208)
        Me.Button_Drukuj.Name = "Button_Drukuj"
        Me.Button_Drukuj.Size = New System.Drawing.Size(37, 37)
        Me.Button_Drukuj.TabIndex = 3
        Me.Button_Drukuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Drukuj.UseVisualStyleBackColor = True
        Me.Button_Drukuj.Visible = False
        '
        'Button_WyslijPoczte
        '
        Me.Button_WyslijPoczte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_WyslijPoczte.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.Button_WyslijPoczte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_WyslijPoczte.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_WyslijPoczte.Image = My.Resources.Resources.koperta_zamknieta_16x16x32bit
        Me.Button_WyslijPoczte.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_WyslijPoczte.Location = New System.Drawing.Point(4, 217)
        Me.Button_WyslijPoczte.Name = "Button_WyslijPoczte"
        Me.Button_WyslijPoczte.Size = New System.Drawing.Size(25, 25)
        Me.Button_WyslijPoczte.TabIndex = 26
        Me.Button_WyslijPoczte.UseVisualStyleBackColor = True
        '
        'Form_Status
        '
        Me.AcceptButton = Me.Button_Zamknij
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31
        Me.CancelButton = Me.Button_Zamknij
        Me.ClientSize = New System.Drawing.Size(611, 247)
        Me.Controls.Add(Me.Button_WyslijPoczte)
        Me.Controls.Add(Me.Button_Drukuj)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Button_Piorun)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Form_Status"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Status"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DGV_Status, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Piorun As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DGV_COLUMN_OPIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button_Drukuj As System.Windows.Forms.Button
    Public WithEvents Button_Zamknij As System.Windows.Forms.Button
    Public WithEvents DGV_Status As System.Windows.Forms.DataGridView
    Public WithEvents Button_WyslijPoczte As System.Windows.Forms.Button
End Class
