<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Chk_prev = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cmb_Fill = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cmb_OutRom = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Dtgv_ROM = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Tsl_rom = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsPB = New System.Windows.Forms.ToolStripProgressBar()
        Me.Tsl_stato = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tsl_free = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Tsbt_New = New System.Windows.Forms.ToolStripButton()
        Me.Tsbt_Add = New System.Windows.Forms.ToolStripButton()
        Me.Tsbt_Del = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsbt_Up = New System.Windows.Forms.ToolStripButton()
        Me.Tsbt_Down = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsbt_duplicate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsbt_data = New System.Windows.Forms.ToolStripButton()
        Me.Tsbt_Make = New System.Windows.Forms.ToolStripButton()
        Me.PicROM = New System.Windows.Forms.PictureBox()
        Me.Tim_aggrow = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiungiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CaricaProgettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaProgettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ROMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaHEXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaROMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItalianToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Dtgv_ROM, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit
        Me.StatusStrip1.SuspendLayout
        Me.ToolStrip1.SuspendLayout
        CType(Me.PicROM, System.ComponentModel.ISupportInitialize).BeginInit
        Me.MenuStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Chk_prev)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Cmb_Fill)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Cmb_OutRom)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        '
        'Chk_prev
        '
        resources.ApplyResources(Me.Chk_prev, "Chk_prev")
        Me.Chk_prev.Name = "Chk_prev"
        Me.Chk_prev.UseVisualStyleBackColor = true
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Cmb_Fill
        '
        Me.Cmb_Fill.FormattingEnabled = true
        Me.Cmb_Fill.Items.AddRange(New Object() {resources.GetString("Cmb_Fill.Items"), resources.GetString("Cmb_Fill.Items1")})
        resources.ApplyResources(Me.Cmb_Fill, "Cmb_Fill")
        Me.Cmb_Fill.Name = "Cmb_Fill"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Cmb_OutRom
        '
        Me.Cmb_OutRom.FormattingEnabled = true
        resources.ApplyResources(Me.Cmb_OutRom, "Cmb_OutRom")
        Me.Cmb_OutRom.Name = "Cmb_OutRom"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Dtgv_ROM)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = false
        '
        'Dtgv_ROM
        '
        Me.Dtgv_ROM.AllowDrop = true
        Me.Dtgv_ROM.AllowUserToAddRows = false
        Me.Dtgv_ROM.AllowUserToDeleteRows = false
        Me.Dtgv_ROM.AllowUserToResizeRows = false
        resources.ApplyResources(Me.Dtgv_ROM, "Dtgv_ROM")
        Me.Dtgv_ROM.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Dtgv_ROM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dtgv_ROM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.Dtgv_ROM.MultiSelect = false
        Me.Dtgv_ROM.Name = "Dtgv_ROM"
        Me.Dtgv_ROM.ReadOnly = true
        Me.Dtgv_ROM.RowHeadersVisible = false
        Me.Dtgv_ROM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Column6
        '
        resources.ApplyResources(Me.Column6, "Column6")
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = true
        '
        'Column1
        '
        Me.Column1.FillWeight = 25!
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = true
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.FillWeight = 300!
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = true
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.FillWeight = 60!
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = true
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.FillWeight = 70!
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = true
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.FillWeight = 70!
        resources.ApplyResources(Me.Column5, "Column5")
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = true
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = false
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsl_rom, Me.TsPB, Me.Tsl_stato, Me.Tsl_free})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'Tsl_rom
        '
        Me.Tsl_rom.Name = "Tsl_rom"
        resources.ApplyResources(Me.Tsl_rom, "Tsl_rom")
        '
        'TsPB
        '
        Me.TsPB.MarqueeAnimationSpeed = 0
        Me.TsPB.Name = "TsPB"
        resources.ApplyResources(Me.TsPB, "TsPB")
        Me.TsPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Tsl_stato
        '
        resources.ApplyResources(Me.Tsl_stato, "Tsl_stato")
        Me.Tsl_stato.Name = "Tsl_stato"
        '
        'Tsl_free
        '
        Me.Tsl_free.Name = "Tsl_free"
        resources.ApplyResources(Me.Tsl_free, "Tsl_free")
        Me.Tsl_free.Spring = true
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsbt_New, Me.Tsbt_Add, Me.Tsbt_Del, Me.ToolStripButton1, Me.Tsbt_Up, Me.Tsbt_Down, Me.ToolStripSeparator1, Me.Tsbt_duplicate, Me.ToolStripSeparator2, Me.Tsbt_data, Me.Tsbt_Make})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'Tsbt_New
        '
        Me.Tsbt_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_New, "Tsbt_New")
        Me.Tsbt_New.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.Tsbt_New.Name = "Tsbt_New"
        '
        'Tsbt_Add
        '
        Me.Tsbt_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_Add, "Tsbt_Add")
        Me.Tsbt_Add.Name = "Tsbt_Add"
        '
        'Tsbt_Del
        '
        Me.Tsbt_Del.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_Del, "Tsbt_Del")
        Me.Tsbt_Del.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.Tsbt_Del.Name = "Tsbt_Del"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        '
        'Tsbt_Up
        '
        Me.Tsbt_Up.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_Up, "Tsbt_Up")
        Me.Tsbt_Up.Name = "Tsbt_Up"
        '
        'Tsbt_Down
        '
        Me.Tsbt_Down.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_Down, "Tsbt_Down")
        Me.Tsbt_Down.Name = "Tsbt_Down"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Tsbt_duplicate
        '
        Me.Tsbt_duplicate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_duplicate, "Tsbt_duplicate")
        Me.Tsbt_duplicate.Name = "Tsbt_duplicate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Tsbt_data
        '
        Me.Tsbt_data.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_data, "Tsbt_data")
        Me.Tsbt_data.Name = "Tsbt_data"
        '
        'Tsbt_Make
        '
        Me.Tsbt_Make.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Tsbt_Make, "Tsbt_Make")
        Me.Tsbt_Make.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Tsbt_Make.Name = "Tsbt_Make"
        '
        'PicROM
        '
        resources.ApplyResources(Me.PicROM, "PicROM")
        Me.PicROM.Name = "PicROM"
        Me.PicROM.TabStop = false
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ROMToolStripMenuItem, Me.ToolStripMenuItem1})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiungiToolStripMenuItem, Me.NuovoToolStripMenuItem, Me.ToolStripMenuItem3, Me.CaricaProgettoToolStripMenuItem, Me.SalvaProgettoToolStripMenuItem, Me.ToolStripMenuItem2, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'AggiungiToolStripMenuItem
        '
        Me.AggiungiToolStripMenuItem.Name = "AggiungiToolStripMenuItem"
        resources.ApplyResources(Me.AggiungiToolStripMenuItem, "AggiungiToolStripMenuItem")
        '
        'NuovoToolStripMenuItem
        '
        Me.NuovoToolStripMenuItem.Name = "NuovoToolStripMenuItem"
        resources.ApplyResources(Me.NuovoToolStripMenuItem, "NuovoToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'CaricaProgettoToolStripMenuItem
        '
        Me.CaricaProgettoToolStripMenuItem.Name = "CaricaProgettoToolStripMenuItem"
        resources.ApplyResources(Me.CaricaProgettoToolStripMenuItem, "CaricaProgettoToolStripMenuItem")
        '
        'SalvaProgettoToolStripMenuItem
        '
        Me.SalvaProgettoToolStripMenuItem.Name = "SalvaProgettoToolStripMenuItem"
        resources.ApplyResources(Me.SalvaProgettoToolStripMenuItem, "SalvaProgettoToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        resources.ApplyResources(Me.EsciToolStripMenuItem, "EsciToolStripMenuItem")
        '
        'ROMToolStripMenuItem
        '
        Me.ROMToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisualizzaHEXToolStripMenuItem, Me.CreaROMToolStripMenuItem})
        Me.ROMToolStripMenuItem.Name = "ROMToolStripMenuItem"
        resources.ApplyResources(Me.ROMToolStripMenuItem, "ROMToolStripMenuItem")
        '
        'VisualizzaHEXToolStripMenuItem
        '
        resources.ApplyResources(Me.VisualizzaHEXToolStripMenuItem, "VisualizzaHEXToolStripMenuItem")
        Me.VisualizzaHEXToolStripMenuItem.Name = "VisualizzaHEXToolStripMenuItem"
        '
        'CreaROMToolStripMenuItem
        '
        Me.CreaROMToolStripMenuItem.Name = "CreaROMToolStripMenuItem"
        resources.ApplyResources(Me.CreaROMToolStripMenuItem, "CreaROMToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformazioniToolStripMenuItem, Me.ControllaAggiornamentiToolStripMenuItem, Me.LanguageToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'InformazioniToolStripMenuItem
        '
        Me.InformazioniToolStripMenuItem.Name = "InformazioniToolStripMenuItem"
        resources.ApplyResources(Me.InformazioniToolStripMenuItem, "InformazioniToolStripMenuItem")
        '
        'ControllaAggiornamentiToolStripMenuItem
        '
        Me.ControllaAggiornamentiToolStripMenuItem.Name = "ControllaAggiornamentiToolStripMenuItem"
        resources.ApplyResources(Me.ControllaAggiornamentiToolStripMenuItem, "ControllaAggiornamentiToolStripMenuItem")
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItalianToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        resources.ApplyResources(Me.LanguageToolStripMenuItem, "LanguageToolStripMenuItem")
        '
        'ItalianToolStripMenuItem
        '
        Me.ItalianToolStripMenuItem.Name = "ItalianToolStripMenuItem"
        resources.ApplyResources(Me.ItalianToolStripMenuItem, "ItalianToolStripMenuItem")
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        resources.ApplyResources(Me.EnglishToolStripMenuItem, "EnglishToolStripMenuItem")
        '
        'FrmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PicROM)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = true
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmMain"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        CType(Me.Dtgv_ROM, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        CType(Me.PicROM, System.ComponentModel.ISupportInitialize).EndInit
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Cmb_OutRom As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Cmb_Fill As ComboBox
    Friend WithEvents Dtgv_ROM As DataGridView
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Tsl_rom As ToolStripStatusLabel
    Friend WithEvents TsPB As ToolStripProgressBar
    Friend WithEvents Tsl_free As ToolStripStatusLabel
    Friend WithEvents Chk_prev As CheckBox
    Friend WithEvents Tsl_stato As ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Tsbt_New As ToolStripButton
    Friend WithEvents Tsbt_Add As ToolStripButton
    Friend WithEvents Tsbt_Del As ToolStripButton
    Friend WithEvents Tsbt_Up As ToolStripButton
    Friend WithEvents Tsbt_Down As ToolStripButton
    Friend WithEvents Tsbt_duplicate As ToolStripButton
    Friend WithEvents Tsbt_Make As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents PicROM As PictureBox
    Friend WithEvents Tim_aggrow As Timer
    Friend WithEvents Tsbt_data As ToolStripButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AggiungiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NuovoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EsciToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents InformazioniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ROMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VisualizzaHEXToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreaROMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvaProgettoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents CaricaProgettoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ControllaAggiornamentiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents LanguageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItalianToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As ToolStripMenuItem
End Class
