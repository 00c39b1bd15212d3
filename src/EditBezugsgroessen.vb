''' <summary>
''' Lets the user add, rename, annotate and delete reference quantities of every area in one grid.
''' On load the grid columns are built, the area combo box is filled from the areas table, and m_dt
''' is read through BezugDBLayer and bound to the grid. Adding and deleting write to the data source
''' at once and then reload m_dt. Edits in the grid only mark rows Modified until Speichern writes
''' them. Each cell edit enables cmdSave, and Speichern and the cancel button read and reset that
''' state.
''' </summary>
Public Class EditBezugsgroessen
    Private m_ds As ISH.XMLStructure.ISHDataSource
    ''' <summary>
    ''' Grid rows map to rows of this table by position: delete looks up m_dt.Rows(e.RowIndex), and
    ''' Speichern scans this table for modified rows.
    ''' </summary>
    Private m_dt As DataTable
    Sub New(ds As ISH.XMLStructure.ISHDataSource)
        InitializeComponent()
        m_ds = ds
    End Sub
    Public Sub EditBezugsgroessen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' LoadStruktur runs first so that AutoGenerateColumns is already off when m_dt is bound;
        ' the other way round, the grid would generate a column for every table column.
        LoadStruktur()
        LoadBereiche()
        LoadDaten()
        ' cmdSave.Enabled also serves as the unsaved-changes flag checked when closing.
        cmdSave.Enabled = False
    End Sub
    Private Sub LoadStruktur()
        dgBezugsgroessen.AutoGenerateColumns = False
        dgBezugsgroessen.AllowUserToAddRows = False
        dgBezugsgroessen.AllowUserToOrderColumns = False
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBezugsgroessen, "colBezugsgroesse", "Bezugsgröße", "Bezugsgroesse", 100, 250, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBezugsgroessen, "colTyp", "Typ", "Typ", 80, 20, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBezugsgroessen, "colBereich", "Bereich", "Bereich", 150, 250, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBezugsgroessen, "colAnmerkung", "Anmerkung", "Anmerkung", 250, 250, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        ISH.BLL.FMCommon.AddDeleteColumnToDG(Me.dgBezugsgroessen)
    End Sub
    Private Sub LoadBereiche()
        ' SelectedValue is then an area ID, which cmdAddBezugsgroesse_Click passes on as the new
        ' quantity's BereichID.
        cmbBereich.DataSource = BezugDBLayer.GetAllBezugsgroessenBereiche(m_ds)
        cmbBereich.DisplayMember = "Bereich"
        cmbBereich.ValueMember = "ID"
    End Sub
    Private Sub LoadDaten()
        ' With -1 the quantities of every area are read. Replacing m_dt drops any grid edits not
        ' yet written by Speichern, so adding or deleting a quantity discards pending renames and
        ' remarks.
        m_dt = BezugDBLayer.GetAllBezugsgroessenByBereich(m_ds, -1)
        dgBezugsgroessen.DataSource = m_dt
    End Sub

    Private Sub dgBezugsgroessen_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgBezugsgroessen.CellValueChanged
        ' BezugDBLayer.Query returns rows that start Unchanged, so an edit here marks only its own
        ' row Modified, which is what Speichern looks for.
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdAddBezugsgroesse_Click(sender As Object, e As EventArgs) Handles cmdAddBezugsgroesse.Click
        ' Only a text that is exactly empty is refused; a text of spaces goes on to the duplicate
        ' check.
        If tbBezugsgroesse.Text <> "" Then
            ' The check matches the exact name within the selected area only, so the same name may
            ' still exist in another area.
            If BezugDBLayer.CheckIfBezugsgroesseExists(m_ds, tbBezugsgroesse.Text, cmbBereich.SelectedValue) = True Then
                MsgBox("Die Bezugsgröße existiert in diesem Bereich bereits!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The type is stored as the combo box text; BezugDBLayer later finds boolean
            ' quantities by lower(Typ) = 'boolean'.
            BezugDBLayer.InsertBezugsgroesse(m_ds, tbBezugsgroesse.Text, cmbTyp.Text, cmbBereich.SelectedValue)
            tbBezugsgroesse.Clear()
            LoadDaten()
        Else
            MsgBox("Das Feld Bezugsgröße darf nicht leer sein!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Speichern()
    End Sub

    Private Sub Speichern()
        Try
            ' Only name and remark are edited in the grid; inserts and deletes go straight to the
            ' data source.
            For Each row As DataRow In m_dt.Rows
                ' The table's changes are not accepted after saving, so rows stay Modified and a
                ' later save writes them again.
                If row.RowState = DataRowState.Modified Then
                    BezugDBLayer.UpdateBezugsgroesse(m_ds, row.Item("AutoID"), row.Item("Bezugsgroesse"), row.Item("Anmerkung"))
                End If
            Next
            MsgBox("Speichern erfolgreich", MsgBoxStyle.Information)
            ' If an update throws part way, the rows before it are already written and cmdSave
            ' stays enabled, because the catch skips this line.
            cmdSave.Enabled = False
        Catch ex As Exception
            ISH.LogHandler.ShowError(GetType(ISH.BLL.FBezugsgroessenAnzeige), "Fehler beim Speichern " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        If cmdSave.Enabled = True Then
            Dim dialogResult As MsgBoxResult = MsgBox("Wollen Sie ohne zu Speichern schließen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo)
            If dialogResult = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub dgBezugsgroessen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgBezugsgroessen.CellContentClick
        Try
            ' Clicks on column headers give RowIndex -1 and clicks on row headers give ColumnIndex
            ' -1, so both are ignored.
            If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then
                ' The name is lowered before the comparison, so the delete column matches in any
                ' casing.
                If dgBezugsgroessen.Columns(e.ColumnIndex).Name.ToLower() = "coldelete" Then

                    Dim dialogResult As MsgBoxResult = MsgBox("Wollen Sie die Daten der Zeile wirklich löschen? ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    If dialogResult = MsgBoxResult.Yes Then
                        ' Deletion is refused while objects are still assigned a value of it.
                        If BezugDBLayer.CheckIfBezugsgroesseHasZuweisungen(m_ds, m_dt.Rows(e.RowIndex).Item("AutoID")) = True Then
                            MsgBox("Die Bezugsgröße konnte nicht gelöscht werden da es zu jener Zuweisungen gibt!", MsgBoxStyle.Information)
                            Exit Sub
                        Else
                            BezugDBLayer.DeleteBezugsgroesse(m_ds, m_dt.Rows(e.RowIndex).Item("AutoID"))
                            ' Reading the table again puts its row positions back in step with the
                            ' grid for the next click.
                            LoadDaten()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen" & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
