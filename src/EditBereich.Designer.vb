<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditBereich
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditBereich))
        Me.tbBereich = New System.Windows.Forms.TextBox()
        Me.cmdAddBereich = New System.Windows.Forms.Button()
        Me.panHTrim_Filter = New System.Windows.Forms.Panel()
        Me.dgBereiche = New ISH.ADGV.AdvancedDataGridView()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        CType(Me.dgBereiche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbBereich
        '
        Me.tbBereich.Location = New System.Drawing.Point(32, 24)
        Me.tbBereich.Name = "tbBereich"
        Me.tbBereich.Size = New System.Drawing.Size(352, 20)
        Me.tbBereich.TabIndex = 0
        '
        'cmdAddBereich
        '
        Me.cmdAddBereich.Image = My.Resources.Resources.add
        Me.cmdAddBereich.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddBereich.Location = New System.Drawing.Point(405, 22)
        Me.cmdAddBereich.Name = "cmdAddBereich"
        Me.cmdAddBereich.Size = New System.Drawing.Size(85, 23)
        Me.cmdAddBereich.TabIndex = 1
        Me.cmdAddBereich.Text = "Hinzufügen"
        Me.cmdAddBereich.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddBereich.UseVisualStyleBackColor = True
        '
        'panHTrim_Filter
        '
        Me.panHTrim_Filter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panHTrim_Filter.BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
        Me.panHTrim_Filter.Location = New System.Drawing.Point(-85, 69)
        Me.panHTrim_Filter.Name = "panHTrim_Filter"
        Me.panHTrim_Filter.Size = New System.Drawing.Size(970, 3)
        Me.panHTrim_Filter.TabIndex = 17
        '
        'dgBereiche
        '
        Me.dgBereiche.AllowUserToAddRows = False
        Me.dgBereiche.AllowUserToDeleteRows = False
        Me.dgBereiche.AllowUserToOrderColumns = True
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.dgBereiche.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgBereiche.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgBereiche.BackgroundColor = System.Drawing.Color.White
        Me.dgBereiche.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBereiche.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgBereiche.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBereiche.DefaultCellBehavior = CType(4, ISH.ADGV.ADGVColumnHeaderCellBehavior)
        Me.dgBereiche.DefaultDateTimeGrouping = CType(6, ISH.ADGV.ADGVFilterMenuDateTimeGrouping)
        Me.dgBereiche.EnableHeadersVisualStyles = False
        Me.dgBereiche.Location = New System.Drawing.Point(12, 99)
        Me.dgBereiche.MultiSelect = False
        Me.dgBereiche.Name = "dgBereiche"
        Me.dgBereiche.RowHeadersWidth = 25
        Me.dgBereiche.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBereiche.Size = New System.Drawing.Size(776, 298)
        Me.dgBereiche.SortDescription = CType(resources.GetObject("dgBereiche.SortDescription"), System.Collections.Generic.Dictionary(Of String, String))
        Me.dgBereiche.TabIndex = 0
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
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(608, 403)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(180, 35)
        Me.FlowLayoutPanel1.TabIndex = 20
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(99, 3)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 21
        Me.cmdAbbrechen.Text = "Schließen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'EditBereich
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.dgBereiche)
        Me.Controls.Add(Me.panHTrim_Filter)
        Me.Controls.Add(Me.cmdAddBereich)
        Me.Controls.Add(Me.tbBereich)
        Me.Name = "EditBereich"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bereich Bearbeiten"
        CType(Me.dgBereiche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbBereich As TextBox
    Friend WithEvents cmdAddBereich As Button
    Friend WithEvents panHTrim_Filter As Panel
    Friend WithEvents dgBereiche As ISH.ADGV.AdvancedDataGridView
    Friend WithEvents cmdSave As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents dlgColor As ColorDialog
End Class
