<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DataQualityManagement
    Inherits ISH.PlugInLib.AbstractPlugInUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ISH_AlternatingRowsDefaultCellStyleDG1 As ISH.ISH_AlternatingRowsDefaultCellStyleDG = New ISH.ISH_AlternatingRowsDefaultCellStyleDG()
        Dim DefaultTheme1 As ISH.ISH_Theming.Themes.DefaultTheme = New ISH.ISH_Theming.Themes.DefaultTheme()
        Dim ISH_ColumnHeadersDefaultCellStyleDG1 As ISH.ISH_ColumnHeadersDefaultCellStyleDG = New ISH.ISH_ColumnHeadersDefaultCellStyleDG()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ISH_RowHeadersDefaultCellStyleDG1 As ISH.ISH_RowHeadersDefaultCellStyleDG = New ISH.ISH_RowHeadersDefaultCellStyleDG()
        Dim DefaultTheme2 As ISH.ISH_Theming.Themes.DefaultTheme = New ISH.ISH_Theming.Themes.DefaultTheme()
        Dim ISH_AlternatingRowsDefaultCellStyleDG2 As ISH.ISH_AlternatingRowsDefaultCellStyleDG = New ISH.ISH_AlternatingRowsDefaultCellStyleDG()
        Dim ISH_ColumnHeadersDefaultCellStyleDG2 As ISH.ISH_ColumnHeadersDefaultCellStyleDG = New ISH.ISH_ColumnHeadersDefaultCellStyleDG()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ISH_RowHeadersDefaultCellStyleDG2 As ISH.ISH_RowHeadersDefaultCellStyleDG = New ISH.ISH_RowHeadersDefaultCellStyleDG()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataQualityManagement))
        Me.cmbBereich = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panHTrim_Filter = New System.Windows.Forms.Panel()
        Me.btnVerwaltung = New System.Windows.Forms.Button()
        Me.cmsVerwaltung = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuEditBereich = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBezugsgroessenBearbeiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuSchlagwoerterDefinieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgMatrix = New ISH.ADGV.AdvancedDataGridView()
        Me.cmsMatrix = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuDeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox1 = New ISH.DataGridFilterBox()
        Me.lblFilterCount = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgBezugDaten = New ISH.ADGV.AdvancedDataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbEingabewert = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbAnmerkung = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpGueltigVon = New System.Windows.Forms.DateTimePicker()
        Me.btnAddBezugEingabe = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpMatrixVon = New System.Windows.Forms.DateTimePicker()
        Me.dtpMatrixBis = New System.Windows.Forms.DateTimePicker()
        Me.chkEingabewert = New System.Windows.Forms.CheckBox()
        Me.btnPrevYear = New System.Windows.Forms.Button()
        Me.btnNextYear = New System.Windows.Forms.Button()
        Me.btnCurrentYear = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkBooleanFilter = New System.Windows.Forms.CheckBox()
        Me.cbBooleanColumns = New System.Windows.Forms.ComboBox()
        Me.rbOnlyValues = New System.Windows.Forms.RadioButton()
        Me.rbOnlyWithoutValues = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.cbFunktionenBericht = New System.Windows.Forms.ComboBox()
        Me.cmsVerwaltung.SuspendLayout()
        CType(Me.dgMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMatrix.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgBezugDaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbBereich
        '
        Me.cmbBereich.FormattingEnabled = True
        Me.cmbBereich.Location = New System.Drawing.Point(83, 28)
        Me.cmbBereich.Name = "cmbBereich"
        Me.cmbBereich.Size = New System.Drawing.Size(159, 21)
        Me.cmbBereich.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Bereich"
        '
        'panHTrim_Filter
        '
        Me.panHTrim_Filter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panHTrim_Filter.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColorADGV
        Me.panHTrim_Filter.Location = New System.Drawing.Point(-35, 87)
        Me.panHTrim_Filter.Name = "panHTrim_Filter"
        Me.panHTrim_Filter.Size = New System.Drawing.Size(1459, 3)
        Me.panHTrim_Filter.TabIndex = 16
        '
        'btnVerwaltung
        '
        Me.btnVerwaltung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVerwaltung.ContextMenuStrip = Me.cmsVerwaltung
        Me.btnVerwaltung.Image = My.Resources.Resources.Verwaltung
        Me.btnVerwaltung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerwaltung.Location = New System.Drawing.Point(1279, 25)
        Me.btnVerwaltung.Name = "btnVerwaltung"
        Me.btnVerwaltung.Size = New System.Drawing.Size(87, 23)
        Me.btnVerwaltung.TabIndex = 17
        Me.btnVerwaltung.Text = "Verwaltung"
        Me.btnVerwaltung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerwaltung.UseVisualStyleBackColor = True
        '
        'cmsVerwaltung
        '
        Me.cmsVerwaltung.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsVerwaltung.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuEditBereich, Me.cmnuBezugsgroessenBearbeiten, Me.cmnuSchlagwoerterDefinieren})
        Me.cmsVerwaltung.Name = "Verwaltung"
        Me.cmsVerwaltung.Size = New System.Drawing.Size(206, 70)
        '
        'cmnuEditBereich
        '
        Me.cmnuEditBereich.Name = "cmnuEditBereich"
        Me.cmnuEditBereich.Size = New System.Drawing.Size(205, 22)
        Me.cmnuEditBereich.Text = "Bereich definieren"
        '
        'cmnuBezugsgroessenBearbeiten
        '
        Me.cmnuBezugsgroessenBearbeiten.Name = "cmnuBezugsgroessenBearbeiten"
        Me.cmnuBezugsgroessenBearbeiten.Size = New System.Drawing.Size(205, 22)
        Me.cmnuBezugsgroessenBearbeiten.Text = "Bezugsgrößen definieren"
        '
        'cmnuSchlagwoerterDefinieren
        '
        Me.cmnuSchlagwoerterDefinieren.Name = "cmnuSchlagwoerterDefinieren"
        Me.cmnuSchlagwoerterDefinieren.Size = New System.Drawing.Size(205, 22)
        Me.cmnuSchlagwoerterDefinieren.Text = "Schlagwörter Bearbeiten"
        '
        'dgMatrix
        '
        Me.dgMatrix.AllowUserToAddRows = False
        Me.dgMatrix.AllowUserToDeleteRows = False
        Me.dgMatrix.AllowUserToOrderColumns = True
        ISH_AlternatingRowsDefaultCellStyleDG1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        ISH_AlternatingRowsDefaultCellStyleDG1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        ISH_AlternatingRowsDefaultCellStyleDG1.SelectionForeColor = System.Drawing.Color.White
        ISH_AlternatingRowsDefaultCellStyleDG1.Theme = DefaultTheme1
        Me.dgMatrix.AlternatingRowsDefaultCellStyle = ISH_AlternatingRowsDefaultCellStyleDG1
        Me.dgMatrix.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMatrix.BackgroundColor = System.Drawing.Color.White
        Me.dgMatrix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMatrix.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgMatrix.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        ISH_ColumnHeadersDefaultCellStyleDG1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        ISH_ColumnHeadersDefaultCellStyleDG1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ISH_ColumnHeadersDefaultCellStyleDG1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        ISH_ColumnHeadersDefaultCellStyleDG1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG1.Theme = DefaultTheme1
        ISH_ColumnHeadersDefaultCellStyleDG1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMatrix.ColumnHeadersDefaultCellStyle = ISH_ColumnHeadersDefaultCellStyleDG1
        Me.dgMatrix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMatrix.ContextMenuStrip = Me.cmsMatrix
        Me.dgMatrix.DefaultCellBehavior = ISH.ADGV.ADGVColumnHeaderCellBehavior.Sortable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMatrix.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgMatrix.DefaultDateTimeGrouping = ISH.ADGV.ADGVFilterMenuDateTimeGrouping.Day
        Me.dgMatrix.EnableHeadersVisualStyles = False
        Me.dgMatrix.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgMatrix.GridColor = System.Drawing.Color.White
        Me.dgMatrix.Location = New System.Drawing.Point(12, 131)
        Me.dgMatrix.MultiSelect = False
        Me.dgMatrix.Name = "dgMatrix"
        ISH_RowHeadersDefaultCellStyleDG1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        ISH_RowHeadersDefaultCellStyleDG1.BackColor = System.Drawing.Color.White
        ISH_RowHeadersDefaultCellStyleDG1.Font = New System.Drawing.Font("Arial", 9.0!)
        ISH_RowHeadersDefaultCellStyleDG1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        ISH_RowHeadersDefaultCellStyleDG1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        ISH_RowHeadersDefaultCellStyleDG1.SelectionForeColor = System.Drawing.Color.White
        ISH_RowHeadersDefaultCellStyleDG1.Theme = DefaultTheme1
        ISH_RowHeadersDefaultCellStyleDG1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMatrix.RowHeadersDefaultCellStyle = ISH_RowHeadersDefaultCellStyleDG1
        Me.dgMatrix.RowHeadersVisible = False
        Me.dgMatrix.RowHeadersWidth = 25
        Me.dgMatrix.RowTemplate.Height = 24
        Me.dgMatrix.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgMatrix.Size = New System.Drawing.Size(1353, 351)
        Me.dgMatrix.SortDescription = Nothing
        Me.dgMatrix.TabIndex = 0
        Me.dgMatrix.Theme = DefaultTheme2
        Me.dgMatrix.VirtualMode = True
        '
        'cmsMatrix
        '
        Me.cmsMatrix.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsMatrix.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuSelectAll, Me.cmnuDeselectAll})
        Me.cmsMatrix.Name = "cmsMatrix"
        Me.cmsMatrix.Size = New System.Drawing.Size(167, 48)
        '
        'cmnuSelectAll
        '
        Me.cmnuSelectAll.Name = "cmnuSelectAll"
        Me.cmnuSelectAll.Size = New System.Drawing.Size(166, 22)
        Me.cmnuSelectAll.Text = "Alle auswählen"
        '
        'cmnuDeselectAll
        '
        Me.cmnuDeselectAll.Name = "cmnuDeselectAll"
        Me.cmnuDeselectAll.Size = New System.Drawing.Size(166, 22)
        Me.cmnuDeselectAll.Text = "Alle deselektieren"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(1267, 768)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(98, 31)
        Me.FlowLayoutPanel2.TabIndex = 37
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = My.Resources.Resources.icon_save
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(3, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 23)
        Me.cmdSave.TabIndex = 19
        Me.cmdSave.Text = "Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.DataGridFilterBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblFilterCount)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(903, 96)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(462, 29)
        Me.FlowLayoutPanel1.TabIndex = 38
        '
        'DataGridFilterBox1
        '
        Me.DataGridFilterBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFilterBox1.Datagrid = Me.dgMatrix
        Me.DataGridFilterBox1.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox1.FilterDelay = 500
        Me.DataGridFilterBox1.FilterLabel = Me.lblFilterCount
        Me.DataGridFilterBox1.FilterPrefix = Nothing
        Me.DataGridFilterBox1.FilterPrefixOr = False
        Me.DataGridFilterBox1.Location = New System.Drawing.Point(261, 5)
        Me.DataGridFilterBox1.ManualFilter = Nothing
        Me.DataGridFilterBox1.ManualFilterOr = False
        Me.DataGridFilterBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridFilterBox1.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox1.Name = "DataGridFilterBox1"
        Me.DataGridFilterBox1.SetFiltertext = ""
        Me.DataGridFilterBox1.Size = New System.Drawing.Size(197, 22)
        Me.DataGridFilterBox1.TabIndex = 33
        '
        'lblFilterCount
        '
        Me.lblFilterCount.AutoSize = True
        Me.lblFilterCount.BackColor = System.Drawing.Color.Transparent
        Me.lblFilterCount.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterCount.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFilterCount.Location = New System.Drawing.Point(119, 5)
        Me.lblFilterCount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lblFilterCount.Name = "lblFilterCount"
        Me.lblFilterCount.Size = New System.Drawing.Size(135, 15)
        Me.lblFilterCount.TabIndex = 19
        Me.lblFilterCount.Text = "keine Daten gefunden!"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColorADGV
        Me.Panel1.Location = New System.Drawing.Point(-35, 488)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1459, 3)
        Me.Panel1.TabIndex = 39
        '
        'dgBezugDaten
        '
        Me.dgBezugDaten.AllowUserToAddRows = False
        Me.dgBezugDaten.AllowUserToDeleteRows = False
        Me.dgBezugDaten.AllowUserToOrderColumns = True
        ISH_AlternatingRowsDefaultCellStyleDG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        ISH_AlternatingRowsDefaultCellStyleDG2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        ISH_AlternatingRowsDefaultCellStyleDG2.SelectionForeColor = System.Drawing.Color.White
        ISH_AlternatingRowsDefaultCellStyleDG2.Theme = DefaultTheme1
        Me.dgBezugDaten.AlternatingRowsDefaultCellStyle = ISH_AlternatingRowsDefaultCellStyleDG2
        Me.dgBezugDaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgBezugDaten.BackgroundColor = System.Drawing.Color.White
        Me.dgBezugDaten.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgBezugDaten.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgBezugDaten.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        ISH_ColumnHeadersDefaultCellStyleDG2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        ISH_ColumnHeadersDefaultCellStyleDG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ISH_ColumnHeadersDefaultCellStyleDG2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        ISH_ColumnHeadersDefaultCellStyleDG2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        ISH_ColumnHeadersDefaultCellStyleDG2.Theme = DefaultTheme1
        ISH_ColumnHeadersDefaultCellStyleDG2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBezugDaten.ColumnHeadersDefaultCellStyle = ISH_ColumnHeadersDefaultCellStyleDG2
        Me.dgBezugDaten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBezugDaten.DefaultCellBehavior = ISH.ADGV.ADGVColumnHeaderCellBehavior.Sortable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgBezugDaten.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgBezugDaten.DefaultDateTimeGrouping = ISH.ADGV.ADGVFilterMenuDateTimeGrouping.Day
        Me.dgBezugDaten.EnableHeadersVisualStyles = False
        Me.dgBezugDaten.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgBezugDaten.GridColor = System.Drawing.Color.White
        Me.dgBezugDaten.Location = New System.Drawing.Point(12, 532)
        Me.dgBezugDaten.Name = "dgBezugDaten"
        ISH_RowHeadersDefaultCellStyleDG2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        ISH_RowHeadersDefaultCellStyleDG2.BackColor = System.Drawing.Color.White
        ISH_RowHeadersDefaultCellStyleDG2.Font = New System.Drawing.Font("Arial", 9.0!)
        ISH_RowHeadersDefaultCellStyleDG2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        ISH_RowHeadersDefaultCellStyleDG2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        ISH_RowHeadersDefaultCellStyleDG2.SelectionForeColor = System.Drawing.Color.White
        ISH_RowHeadersDefaultCellStyleDG2.Theme = DefaultTheme1
        ISH_RowHeadersDefaultCellStyleDG2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBezugDaten.RowHeadersDefaultCellStyle = ISH_RowHeadersDefaultCellStyleDG2
        Me.dgBezugDaten.RowHeadersVisible = False
        Me.dgBezugDaten.RowTemplate.Height = 24
        Me.dgBezugDaten.Size = New System.Drawing.Size(1353, 167)
        Me.dgBezugDaten.SortDescription = CType(resources.GetObject("dgBezugDaten.SortDescription"), System.Collections.Generic.Dictionary(Of String, String))
        Me.dgBezugDaten.TabIndex = 40
        Me.dgBezugDaten.Theme = DefaultTheme2
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 508)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Eingabewert:"
        '
        'tbEingabewert
        '
        Me.tbEingabewert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbEingabewert.Location = New System.Drawing.Point(83, 505)
        Me.tbEingabewert.Name = "tbEingabewert"
        Me.tbEingabewert.Size = New System.Drawing.Size(182, 20)
        Me.tbEingabewert.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(271, 508)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Anmerkung:"
        '
        'tbAnmerkung
        '
        Me.tbAnmerkung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAnmerkung.Location = New System.Drawing.Point(341, 505)
        Me.tbAnmerkung.Name = "tbAnmerkung"
        Me.tbAnmerkung.Size = New System.Drawing.Size(188, 20)
        Me.tbAnmerkung.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(535, 508)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Gültig von:"
        '
        'dtpGueltigVon
        '
        Me.dtpGueltigVon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpGueltigVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpGueltigVon.Location = New System.Drawing.Point(608, 505)
        Me.dtpGueltigVon.Name = "dtpGueltigVon"
        Me.dtpGueltigVon.Size = New System.Drawing.Size(94, 20)
        Me.dtpGueltigVon.TabIndex = 191
        '
        'btnAddBezugEingabe
        '
        Me.btnAddBezugEingabe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddBezugEingabe.Image = My.Resources.Resources.add
        Me.btnAddBezugEingabe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddBezugEingabe.Location = New System.Drawing.Point(733, 503)
        Me.btnAddBezugEingabe.Name = "btnAddBezugEingabe"
        Me.btnAddBezugEingabe.Size = New System.Drawing.Size(88, 23)
        Me.btnAddBezugEingabe.TabIndex = 192
        Me.btnAddBezugEingabe.Text = "Hinzufügen"
        Me.btnAddBezugEingabe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddBezugEingabe.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(574, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "Bis"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(446, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "Von"
        '
        'dtpMatrixVon
        '
        Me.dtpMatrixVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMatrixVon.Location = New System.Drawing.Point(474, 28)
        Me.dtpMatrixVon.Name = "dtpMatrixVon"
        Me.dtpMatrixVon.Size = New System.Drawing.Size(94, 20)
        Me.dtpMatrixVon.TabIndex = 195
        '
        'dtpMatrixBis
        '
        Me.dtpMatrixBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMatrixBis.Location = New System.Drawing.Point(598, 28)
        Me.dtpMatrixBis.Name = "dtpMatrixBis"
        Me.dtpMatrixBis.Size = New System.Drawing.Size(94, 20)
        Me.dtpMatrixBis.TabIndex = 196
        '
        'chkEingabewert
        '
        Me.chkEingabewert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkEingabewert.AutoSize = True
        Me.chkEingabewert.Location = New System.Drawing.Point(87, 508)
        Me.chkEingabewert.Name = "chkEingabewert"
        Me.chkEingabewert.Size = New System.Drawing.Size(15, 14)
        Me.chkEingabewert.TabIndex = 198
        Me.chkEingabewert.UseVisualStyleBackColor = True
        '
        'btnPrevYear
        '
        Me.btnPrevYear.Image = My.Resources.Resources.GoToPrevious
        Me.btnPrevYear.Location = New System.Drawing.Point(703, 26)
        Me.btnPrevYear.Name = "btnPrevYear"
        Me.btnPrevYear.Size = New System.Drawing.Size(31, 23)
        Me.btnPrevYear.TabIndex = 199
        Me.ToolTip1.SetToolTip(Me.btnPrevYear, "Vorheriges Jahr")
        Me.btnPrevYear.UseVisualStyleBackColor = True
        '
        'btnNextYear
        '
        Me.btnNextYear.Image = My.Resources.Resources.GoToNextHS
        Me.btnNextYear.Location = New System.Drawing.Point(853, 26)
        Me.btnNextYear.Name = "btnNextYear"
        Me.btnNextYear.Size = New System.Drawing.Size(31, 23)
        Me.btnNextYear.TabIndex = 200
        Me.ToolTip1.SetToolTip(Me.btnNextYear, "Nächstes Jahr")
        Me.btnNextYear.UseVisualStyleBackColor = True
        '
        'btnCurrentYear
        '
        Me.btnCurrentYear.Location = New System.Drawing.Point(740, 26)
        Me.btnCurrentYear.Name = "btnCurrentYear"
        Me.btnCurrentYear.Size = New System.Drawing.Size(107, 23)
        Me.btnCurrentYear.TabIndex = 201
        Me.btnCurrentYear.Text = "Aktuelles Jahr"
        Me.btnCurrentYear.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        '
        'chkBooleanFilter
        '
        Me.chkBooleanFilter.AutoSize = True
        Me.chkBooleanFilter.Location = New System.Drawing.Point(453, 58)
        Me.chkBooleanFilter.Name = "chkBooleanFilter"
        Me.chkBooleanFilter.Size = New System.Drawing.Size(48, 17)
        Me.chkBooleanFilter.TabIndex = 202
        Me.chkBooleanFilter.Text = "Filter"
        Me.chkBooleanFilter.UseVisualStyleBackColor = True
        '
        'cbBooleanColumns
        '
        Me.cbBooleanColumns.FormattingEnabled = True
        Me.cbBooleanColumns.Location = New System.Drawing.Point(507, 56)
        Me.cbBooleanColumns.Name = "cbBooleanColumns"
        Me.cbBooleanColumns.Size = New System.Drawing.Size(159, 21)
        Me.cbBooleanColumns.TabIndex = 203
        '
        'rbOnlyValues
        '
        Me.rbOnlyValues.AutoSize = True
        Me.rbOnlyValues.Checked = True
        Me.rbOnlyValues.Location = New System.Drawing.Point(3, 3)
        Me.rbOnlyValues.Name = "rbOnlyValues"
        Me.rbOnlyValues.Size = New System.Drawing.Size(90, 17)
        Me.rbOnlyValues.TabIndex = 204
        Me.rbOnlyValues.TabStop = True
        Me.rbOnlyValues.Text = "Nur mit Werte"
        Me.rbOnlyValues.UseVisualStyleBackColor = True
        '
        'rbOnlyWithoutValues
        '
        Me.rbOnlyWithoutValues.AutoSize = True
        Me.rbOnlyWithoutValues.Location = New System.Drawing.Point(99, 3)
        Me.rbOnlyWithoutValues.Name = "rbOnlyWithoutValues"
        Me.rbOnlyWithoutValues.Size = New System.Drawing.Size(101, 17)
        Me.rbOnlyWithoutValues.TabIndex = 205
        Me.rbOnlyWithoutValues.TabStop = True
        Me.rbOnlyWithoutValues.Text = "Nur ohne Werte"
        Me.rbOnlyWithoutValues.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.rbOnlyValues)
        Me.FlowLayoutPanel3.Controls.Add(Me.rbOnlyWithoutValues)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(672, 55)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(210, 29)
        Me.FlowLayoutPanel3.TabIndex = 206
        '
        'cmdReport
        '
        Me.cmdReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReport.Location = New System.Drawing.Point(1201, 25)
        Me.cmdReport.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(75, 23)
        Me.cmdReport.TabIndex = 207
        Me.cmdReport.Text = "Berichte"
        Me.cmdReport.UseVisualStyleBackColor = True
        '
        'cbFunktionenBericht
        '
        Me.cbFunktionenBericht.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFunktionenBericht.FormattingEnabled = True
        Me.cbFunktionenBericht.Location = New System.Drawing.Point(1036, 27)
        Me.cbFunktionenBericht.Name = "cbFunktionenBericht"
        Me.cbFunktionenBericht.Size = New System.Drawing.Size(159, 21)
        Me.cbFunktionenBericht.TabIndex = 208
        '
        'DataQualityManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.cbFunktionenBericht)
        Me.Controls.Add(Me.cmdReport)
        Me.Controls.Add(Me.FlowLayoutPanel3)
        Me.Controls.Add(Me.cbBooleanColumns)
        Me.Controls.Add(Me.chkBooleanFilter)
        Me.Controls.Add(Me.btnCurrentYear)
        Me.Controls.Add(Me.btnNextYear)
        Me.Controls.Add(Me.btnPrevYear)
        Me.Controls.Add(Me.chkEingabewert)
        Me.Controls.Add(Me.dtpMatrixBis)
        Me.Controls.Add(Me.dtpMatrixVon)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnAddBezugEingabe)
        Me.Controls.Add(Me.dtpGueltigVon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbAnmerkung)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbEingabewert)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgBezugDaten)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.dgMatrix)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.btnVerwaltung)
        Me.Controls.Add(Me.panHTrim_Filter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbBereich)
        Me.Name = "DataQualityManagement"
        Me.Size = New System.Drawing.Size(1389, 811)
        Me.cmsVerwaltung.ResumeLayout(False)
        CType(Me.dgMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMatrix.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgBezugDaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbBereich As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panHTrim_Filter As System.Windows.Forms.Panel
    Friend WithEvents btnVerwaltung As System.Windows.Forms.Button
    Friend WithEvents cmsVerwaltung As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuEditBereich As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuBezugsgroessenBearbeiten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents dgMatrix As ISH.ADGV.AdvancedDataGridView
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DataGridFilterBox1 As ISH.DataGridFilterBox
    Friend WithEvents lblFilterCount As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgBezugDaten As ISH.ADGV.AdvancedDataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbEingabewert As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbAnmerkung As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpGueltigVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAddBezugEingabe As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpMatrixVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpMatrixBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkEingabewert As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrevYear As System.Windows.Forms.Button
    Friend WithEvents btnNextYear As System.Windows.Forms.Button
    Friend WithEvents btnCurrentYear As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnuSchlagwoerterDefinieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkBooleanFilter As System.Windows.Forms.CheckBox
    Friend WithEvents cbBooleanColumns As System.Windows.Forms.ComboBox
    Friend WithEvents rbOnlyValues As System.Windows.Forms.RadioButton
    Friend WithEvents rbOnlyWithoutValues As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdReport As System.Windows.Forms.Button
    Friend WithEvents cmsMatrix As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuDeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbFunktionenBericht As System.Windows.Forms.ComboBox

End Class
