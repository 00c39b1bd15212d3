' Stand-in for the host's keyword dialog (ISH.RKVView.CommonUIControls): lists key and text of a
' table under a where text, adds an entry (with the extra insert columns) and deletes one.
Namespace ISH.RKVView.CommonUIControls

    Public Class dtSpalten
        Inherits List(Of DataGridViewColumn)

        Public Sub AddNeueSpalte(name As String, header As String, dataProperty As String, width As Integer, autoSizeMode As DataGridViewAutoSizeColumnMode)
            Add(New DataGridViewTextBoxColumn With {.Name = name, .HeaderText = header, .DataPropertyName = dataProperty, .Width = width, .AutoSizeMode = autoSizeMode, .ReadOnly = True})
        End Sub
    End Class

    Public Class FEintragAdd
        Inherits Form

        Private ReadOnly m_ds As XMLStructure.ISHDataSource
        Private ReadOnly m_Table As String
        Private ReadOnly m_Column As String
        Private ReadOnly m_KeyColumn As String
        Public ReadOnly tbEintrag As New TextBox With {.Location = New Point(120, 12), .Width = 250}
        Public WithEvents cmdAdd As New Button With {.Location = New Point(380, 10), .Width = 90, .Text = "Hinzufügen"}
        Public WithEvents dgEintraege As New DataGridView With {.Location = New Point(12, 45), .Size = New Size(460, 300), .AutoGenerateColumns = False, .AllowUserToAddRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        Public Property WhereBedingungSQL As String = ""
        Public Property ZusatzFuerInsertStatements As New Dictionary(Of String, String)

        Public Sub New(ds As XMLStructure.ISHDataSource, title As String, label As String, table As String, column As String, keyColumn As String, columns As dtSpalten)
            m_ds = ds
            m_Table = table
            m_Column = column
            m_KeyColumn = keyColumn
            Text = title
            ClientSize = New Size(484, 360)
            Controls.AddRange({New Label With {.Text = label, .Location = New Point(12, 15), .AutoSize = True}, tbEintrag, cmdAdd, dgEintraege})
            dgEintraege.Columns.AddRange(columns.ToArray())
            BLL.FMCommon.AddDeleteColumnToDG(dgEintraege)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            LoadDaten()
        End Sub

        Private Sub LoadDaten()
            dgEintraege.DataSource = m_ds.RunQuery("select " & m_KeyColumn & ", " & m_Column & " from " & m_Table & " " & WhereBedingungSQL)
        End Sub

        Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
            If tbEintrag.Text.Trim() = "" Then
                MessageBox.Show("Bitte einen Eintrag eingeben!", Text)
                Return
            End If
            Dim columns As New List(Of String) From {m_Column}
            Dim values As New List(Of Object) From {tbEintrag.Text.Trim()}
            For Each zusatz In ZusatzFuerInsertStatements
                columns.Add(zusatz.Key)
                values.Add(zusatz.Value)
            Next
            Dim names = Enumerable.Range(0, values.Count).Select(Function(i) "@p" & i)
            m_ds.CreateCommand("insert into " & m_Table & " (" & String.Join(", ", columns) & ") values (" & String.Join(", ", names) & ")", values.ToArray()).ExecuteNonQuery()
            tbEintrag.Clear()
            LoadDaten()
        End Sub

        Private Sub dgEintraege_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgEintraege.CellContentClick
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse dgEintraege.Columns(e.ColumnIndex).Name <> "colDelete" Then
                Return
            End If
            If MessageBox.Show("Wollen Sie den Eintrag wirklich löschen?", Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim key As Object = CType(dgEintraege.Rows(e.RowIndex).DataBoundItem, DataRowView)(m_KeyColumn)
                m_ds.CreateCommand("delete from " & m_Table & " where " & m_KeyColumn & " = @p0", key).ExecuteNonQuery()
                LoadDaten()
            End If
        End Sub
    End Class

End Namespace
