''' <summary>
''' A form for maintaining Bereich records: it lists them in a grid, adds new ones, edits names and
''' colours, deletes ones that have no assignments, and saves changed rows. On load the columns are
''' built first, then the table from BezugDBLayer is bound, and m_dt is shared by the save and
''' delete handlers. The enabled state of cmdSave is the unsaved-changes flag. Cell edits and colour
''' picks set it, loading and a successful save clear it, and cancelling checks it. Adding and
''' deleting call BezugDBLayer at once and then reload, which rebinds the grid to a new table.
''' </summary>
Public Class EditBereich
    Private m_ds As ISH.XMLStructure.ISHDataSource
    ''' <summary>
    ''' Grid rows map to rows of this table by position: delete looks up m_dt.Rows(e.RowIndex), and
    ''' Speichern scans this table for modified rows.
    ''' </summary>
    Private m_dt As DataTable
    ''' <summary>
    ''' The data source is kept in m_ds and passed to every BezugDBLayer call the form makes.
    ''' </summary>
    Sub New(ds As ISH.XMLStructure.ISHDataSource)
        InitializeComponent()
        m_ds = ds
    End Sub
    Public Sub EditBereich_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Columns are defined before the table is bound, because LoadStruktur switches automatic
        ' column generation off.
        LoadStruktur()
        LoadDaten()
        ' Save starts disabled, so closing a freshly loaded form asks no question.
        cmdSave.Enabled = False
    End Sub
    Private Sub LoadStruktur()
        'dg für bügiff einstellen
        dgBereiche.AutoGenerateColumns = False
        dgBereiche.AllowUserToAddRows = False
        dgBereiche.AllowUserToOrderColumns = False
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBereiche, "colBereich", "Bereich", "Bereich", 100, 250, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBereiche, "colColorCode", "ColorCode", "ColorCode", 100, 250, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        ISH.BLL.FMCommon.AddTextboxColumnToDG(dgBereiche, "colColor", "Farbe", "Color", 100, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        ISH.BLL.FMCommon.AddDeleteColumnToDG(Me.dgBereiche)
    End Sub
    Private Sub LoadDaten()
        Dim dtBereiche As DataTable
        dtBereiche = BezugDBLayer.GetAllBezugsgroessenBereiche(m_ds)
        ' When nothing comes back, m_dt and the grid binding keep their previous table, and on the
        ' first load m_dt stays Nothing.
        If dtBereiche IsNot Nothing Then
            m_dt = dtBereiche
            dgBereiche.DataSource = dtBereiche
        End If
        For Each row As DataGridViewRow In dgBereiche.Rows
            Dim myview As DataRowView = row.DataBoundItem
        Next
    End Sub

    Private Sub dgBereiche_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgBereiche.CellValueChanged
        ' Any edited cell marks the form as having unsaved changes.
        cmdSave.Enabled = True
    End Sub

    Private Sub btnAddBereich_Click(sender As Object, e As EventArgs) Handles cmdAddBereich.Click
        If tbBereich.Text <> "" Then
            ' The duplicate check runs before inserting, so an existing name is reported and the
            ' text box is kept.
            If BezugDBLayer.CheckIfBereichExists(m_ds, tbBereich.Text) = True Then
                MsgBox("Der Bereich existiert bereits!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The insert bypasses Speichern, and the following reload replaces m_dt, so edits
            ' still pending in the old table are no longer shown.
            BezugDBLayer.InsertUpdateBezugsgroessenBereich(m_ds, -1, tbBereich.Text, 0)
            tbBereich.Clear()
            LoadDaten()
        Else
            MsgBox("Das Feld Bereich darf nicht leer sein!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Speichern()
    End Sub

    Private Sub Speichern()
        Try
            For Each row As DataRow In m_dt.Rows
                ' Only rows in the Modified state are written, because new and deleted Bereiche
                ' are already handled directly by their own buttons.
                If row.RowState = DataRowState.Modified Then
                    BezugDBLayer.InsertUpdateBezugsgroessenBereich(m_ds, row.Item("ID"), row.Item("Bereich"), row.Item("ColorCode"))
                End If
            Next
            MsgBox("Speichern erfolgreich", MsgBoxStyle.Information)
            cmdSave.Enabled = False
        Catch ex As Exception
            ' On an exception the loop stops part-way, so rows written before the failure stay
            ' written while Save remains enabled.
            ISH.LogHandler.ShowError(GetType(ISH.BLL.FBezugsgroessenAnzeige), "Fehler beim Speichern " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        ' The confirmation appears only while unsaved changes are flagged.
        If cmdSave.Enabled = True Then
            Dim dialogResult As MsgBoxResult = MsgBox("Wollen Sie ohne zu Speichern schließen?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo)
            If dialogResult = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub dgBereiche_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgBereiche.CellContentClick
        Try
            ' Header clicks report index -1 and are ignored.
            If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then
                If dgBereiche.Columns(e.ColumnIndex).Name.ToLower() = "coldelete" Then

                    Dim dialogResult As MsgBoxResult = MsgBox("Wollen Sie die Daten der Zeile wirklich löschen? ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    If dialogResult = MsgBoxResult.Yes Then
                        ' A Bereich that still has Bezugsgroessen assigned is refused; otherwise
                        ' it is deleted and the grid reloaded.
                        If BezugDBLayer.CheckIfBereichHasBezugsgroessen(m_ds, m_dt.Rows(e.RowIndex).Item("ID")) = True Then
                            MsgBox("Der Bereich konnte nicht gelöscht werden da es zu jenem Zuweisungen gibt!", MsgBoxStyle.Information)
                            Exit Sub
                        Else
                            BezugDBLayer.DeleteBereich(m_ds, m_dt.Rows(e.RowIndex).Item("ID"))
                            LoadDaten()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen" & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgBereiche_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
    End Sub

    Private Sub dgBereiche_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgBereiche.CellDoubleClick
        Try
            If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then
                If dgBereiche.Columns(e.ColumnIndex).Name.ToLower() = "colcolor" Then
                    ' Eingabe der Farbe
                    Dim cell As DataGridViewCell = dgBereiche.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    ' The dialog opens on the cell's current background, which CellFormatting
                    ' derived from ColorCode.
                    dlgColor.Color = cell.Style.BackColor
                    Dim result As DialogResult = dlgColor.ShowDialog(Me)
                    If result = DialogResult.OK Then
                        Dim rv As DataRowView = cell.OwningRow.DataBoundItem
                        ' The colour is stored as an ARGB integer, for example opaque red gives
                        ' -65536, and the write marks the row Modified for Speichern.
                        rv.Row("ColorCode") = dlgColor.Color.ToArgb()
                        cell.Style.BackColor = dlgColor.Color
                        ' The selection colour matches so the swatch stays visible while the cell
                        ' is selected.
                        cell.Style.SelectionBackColor = cell.Style.BackColor
                        cmdSave.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen der Farbauswahl" & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgBereiche_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgBereiche.CellFormatting
        If dgBereiche.Columns(e.ColumnIndex).Name.ToLower = "colcolor" Then
            Dim cell As DataGridViewTextBoxCell = dgBereiche.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim row As DataRow
            ' Bound items are normally DataRowView when a DataTable is bound; any other item is
            ' cast straight to DataRow.
            If cell.OwningRow.DataBoundItem.GetType.Name = GetType(DataRowView).Name Then
                row = CType(cell.OwningRow.DataBoundItem, DataRowView).Row
            Else
                row = CType(cell.OwningRow.DataBoundItem, DataRow)
            End If
            ' A DBNull colorcode yields "", and a Nothing row yields Nothing, which VB compares
            ' equal to "", so neither case colours the cell.
            Dim sColor As String = row?.Item("colorcode").ToString
            If sColor <> "" Then
                ' The stored integer is turned back into a colour, so -65536 shows red while 0
                ' gives transparent black.
                cell.Style.BackColor = Color.FromArgb(row.Item("colorcode"))
                cell.Style.SelectionBackColor = cell.Style.BackColor
            End If
        End If
    End Sub

End Class
