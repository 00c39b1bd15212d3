<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditBezugsgroessen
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tbBezugsgroesse = New System.Windows.Forms.TextBox()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.cmbBereich = New System.Windows.Forms.ComboBox()
        Me.cmdAddBezugsgroesse = New System.Windows.Forms.Button()
        Me.panHTrim_Filter = New System.Windows.Forms.Panel()
        Me.dgBezugsgroessen = New ISH.ADGV.AdvancedDataGridView()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        CType(Me.dgBezugsgroessen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbBezugsgroesse
        '
        Me.tbBezugsgroesse.Location = New System.Drawing.Point(32, 24)
        Me.tbBezugsgroesse.Name = "tbBezugsgroesse"
        Me.tbBezugsgroesse.Size = New System.Drawing.Size(250, 20)
        Me.tbBezugsgroesse.TabIndex = 0
        '
        'cmbTyp
        '
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTyp.Items.AddRange(New Object() {"text", "boolean"})
        Me.cmbTyp.Location = New System.Drawing.Point(290, 23)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.SelectedIndex = 0
        Me.cmbTyp.Size = New System.Drawing.Size(90, 21)
        Me.cmbTyp.TabIndex = 1
        '
        'cmbBereich
        '
        Me.cmbBereich.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBereich.Location = New System.Drawing.Point(388, 23)
        Me.cmbBereich.Name = "cmbBereich"
        Me.cmbBereich.Size = New System.Drawing.Size(160, 21)
        Me.cmbBereich.TabIndex = 2
        '
        'cmdAddBezugsgroesse
        '
        Me.cmdAddBezugsgroesse.Image = My.Resources.Resources.add
        Me.cmdAddBezugsgroesse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddBezugsgroesse.Location = New System.Drawing.Point(560, 22)
        Me.cmdAddBezugsgroesse.Name = "cmdAddBezugsgroesse"
        Me.cmdAddBezugsgroesse.Size = New System.Drawing.Size(85, 23)
        Me.cmdAddBezugsgroesse.TabIndex = 3
        Me.cmdAddBezugsgroesse.Text = "Hinzufügen"
        Me.cmdAddBezugsgroesse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddBezugsgroesse.UseVisualStyleBackColor = True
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
        'dgBezugsgroessen
        '
        Me.dgBezugsgroessen.AllowUserToAddRows = False
        Me.dgBezugsgroessen.AllowUserToDeleteRows = False
        Me.dgBezugsgroessen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgBezugsgroessen.BackgroundColor = System.Drawing.Color.White
        Me.dgBezugsgroessen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgBezugsgroessen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBezugsgroessen.DefaultCellBehavior = CType(4, ISH.ADGV.ADGVColumnHeaderCellBehavior)
        Me.dgBezugsgroessen.DefaultDateTimeGrouping = CType(6, ISH.ADGV.ADGVFilterMenuDateTimeGrouping)
        Me.dgBezugsgroessen.EnableHeadersVisualStyles = False
        Me.dgBezugsgroessen.Location = New System.Drawing.Point(12, 99)
        Me.dgBezugsgroessen.MultiSelect = False
        Me.dgBezugsgroessen.Name = "dgBezugsgroessen"
        Me.dgBezugsgroessen.RowHeadersWidth = 25
        Me.dgBezugsgroessen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBezugsgroessen.Size = New System.Drawing.Size(776, 298)
        Me.dgBezugsgroessen.TabIndex = 4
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
        'cmdSave
        '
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
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(99, 3)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 21
        Me.cmdAbbrechen.Text = "Schließen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'EditBezugsgroessen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.dgBezugsgroessen)
        Me.Controls.Add(Me.panHTrim_Filter)
        Me.Controls.Add(Me.cmdAddBezugsgroesse)
        Me.Controls.Add(Me.cmbBereich)
        Me.Controls.Add(Me.cmbTyp)
        Me.Controls.Add(Me.tbBezugsgroesse)
        Me.Name = "EditBezugsgroessen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bezugsgrößen Bearbeiten"
        CType(Me.dgBezugsgroessen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbBezugsgroesse As TextBox
    Friend WithEvents cmbTyp As ComboBox
    Friend WithEvents cmbBereich As ComboBox
    Friend WithEvents cmdAddBezugsgroesse As Button
    Friend WithEvents panHTrim_Filter As Panel
    Friend WithEvents dgBezugsgroessen As ISH.ADGV.AdvancedDataGridView
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cmdSave As Button
    Friend WithEvents cmdAbbrechen As Button
End Class
