Imports ISH.RKVView.CommonUIControls

Public Class DialogTests

    ''' <summary>
    ''' Reads one column of a grid as strings, in row order, to compare a dialog's list with the
    ''' expected names.
    ''' </summary>
    Private Shared Function Column(grid As DataGridView, name As String) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToList()
    End Function

    <Fact>
    Public Sub EditBereichAddsSavesAndDeletesAreasAndTheMainScreenReloads()
        Using s As New Screen()
            s.Main.btnVerwaltung.PerformClick()
            ' Every modal form other than a message box reaches this handler, including the colour
            ' dialog opened from inside it, which is answered with OK.
            s.WithDialog(Sub(frm)
                             If TypeOf frm IsNot EditBereich Then
                                 ' the colour dialog
                                 frm.DialogResult = DialogResult.OK
                                 Return
                             End If
                             Dim dlg = CType(frm, EditBereich)
                             dlg.tbBereich.Text = "Reinigung"
                             dlg.cmdAddBereich.PerformClick()
                             ' The new area is appended after the three existing ones, so it
                             ' becomes row 3.
                             Assert.Equal({"Technik", "Nutzung", "Energie", "Reinigung"}, Column(dlg.dgBereiche, "colBereich"))
                             ' The double click opens the colour dialog while this handler is
                             ' still running; the other of Screen's two timers answers it, and the
                             ' change enables Save.
                             s.Click(dlg.dgBereiche, 3, "colColor", "OnCellDoubleClick")
                             Assert.True(dlg.cmdSave.Enabled)
                             dlg.dgBereiche.Rows(3).Cells("colBereich").Value = "Reinigung Nord"
                             ' No to "close without saving?" keeps the dialog open, so Save can
                             ' then store the renamed area.
                             s.Answers.Enqueue(DialogResult.No)
                             dlg.cmdAbbrechen.PerformClick()
                             dlg.cmdSave.PerformClick()
                             s.Answers.Enqueue(DialogResult.Yes)
                             ' Row 2 is Energie; Yes to the delete question is followed by a
                             ' refusal, because assignments use that area.
                             s.Click(dlg.dgBereiche, 2, "colDelete")
                             ' After the save, Cancel closes without a question, as the four
                             ' messages checked below show.
                             dlg.cmdAbbrechen.PerformClick()
                         End Sub, Sub() s.Main.cmnuEditBereich.PerformClick())
            s.Pump()
            ' The messages are in the order the boxes opened: close question, save success, delete
            ' question, refusal.
            Assert.Equal({"Wollen Sie ohne zu Speichern schließen?", "Speichern erfolgreich", "Wollen Sie die Daten der Zeile wirklich löschen? ", "Der Bereich konnte nicht gelöscht werden da es zu jenem Zuweisungen gibt!"}, s.Messages)
            ' Once the dialog closes, the main screen's area list is reloaded with the renamed
            ' area, "Alle Bereiche" still first.
            Assert.Equal({"Alle Bereiche", "Technik", "Nutzung", "Energie", "Reinigung Nord"}, s.Main.cmbBereich.Items.Cast(Of DataRowView).Select(Function(r) r("Bereich").ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub EditBereichRefusesAnEmptyOrExistingNameAndDeletesAnUnusedArea()
        Using s As New Screen()
            s.WithDialog(Sub(frm)
                             Dim dlg = CType(frm, EditBereich)
                             ' Add with the text box still empty gives the first message;
                             ' "Technik" then gives the duplicate message.
                             dlg.cmdAddBereich.PerformClick()
                             dlg.tbBereich.Text = "Technik"
                             dlg.cmdAddBereich.PerformClick()
                             dlg.tbBereich.Text = "Leer"
                             ' "Leer" is added as row 3 without a message and, having no
                             ' assignments, is deleted after the Yes answer with no refusal.
                             dlg.cmdAddBereich.PerformClick()
                             s.Answers.Enqueue(DialogResult.Yes)
                             s.Click(dlg.dgBereiche, 3, "colDelete")
                             Assert.Equal({"Technik", "Nutzung", "Energie"}, Column(dlg.dgBereiche, "colBereich"))
                             ' Closing here asks nothing, as the three messages checked below
                             ' show.
                             dlg.Close()
                         End Sub, Sub() s.Main.cmnuEditBereich.PerformClick())
            Assert.Equal({"Das Feld Bereich darf nicht leer sein!", "Der Bereich existiert bereits!", "Wollen Sie die Daten der Zeile wirklich löschen? "}, s.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EditBezugsgroessenAddsAQuantityThatTheMatrixShows()
        Using s As New Screen()
            s.WithDialog(Sub(frm)
                             Dim dlg = CType(frm, EditBezugsgroessen)
                             ' The dialog lists the quantities of all areas, not only those of
                             ' one.
                             Assert.Equal({"Heizungsart", "Aufzug", "Nutzfläche m²", "Denkmalschutz", "Photovoltaik"}, Column(dlg.dgBezugsgroessen, "colBezugsgroesse"))
                             dlg.tbBezugsgroesse.Text = "Baujahr"
                             dlg.cmbTyp.SelectedItem = "text"
                             ' Index 1 of the dialog's area list is Nutzung, as the tooltip of the
                             ' new column shows below.
                             dlg.cmbBereich.SelectedIndex = 1
                             dlg.cmdAddBezugsgroesse.PerformClick()
                             ' Row 0 is Heizungsart, whose matrix column is colBEZG_1.
                             dlg.dgBezugsgroessen.Rows(0).Cells("colAnmerkung").Value = "Gas oder Fernwärme"
                             ' as the grid commits the row when the user presses Enter
                             dlg.BindingContext(dlg.dgBezugsgroessen.DataSource).EndCurrentEdit()
                             dlg.cmdSave.PerformClick()
                             dlg.cmdAbbrechen.PerformClick()
                         End Sub, Sub() s.Main.cmnuBezugsgroessenBearbeiten.PerformClick())
            s.Pump()
            Dim baujahr = s.Main.dgMatrix.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.HeaderText = "Baujahr")
            ' A header tooltip is the quantity's area, a line break, then its remark; Baujahr has
            ' no remark, so the text ends with the line break.
            Assert.Equal("Nutzung" & vbCrLf, baujahr.HeaderCell.ToolTipText)
            Assert.Equal("Technik" & vbCrLf & "Gas oder Fernwärme", s.Main.dgMatrix.Columns("colBEZG_1").HeaderCell.ToolTipText)
        End Using
    End Sub

    <Fact>
    Public Sub EditBezugsgroessenRefusesAnEmptyOrExistingNameAndDeletingAnAssignedQuantity()
        Using s As New Screen()
            s.WithDialog(Sub(frm)
                             Dim dlg = CType(frm, EditBezugsgroessen)
                             ' First the empty name and then "Heizungsart", which already exists
                             ' in the chosen area, are refused.
                             dlg.cmdAddBezugsgroesse.PerformClick()
                             dlg.tbBezugsgroesse.Text = "Heizungsart"
                             dlg.cmdAddBezugsgroesse.PerformClick()
                             s.Answers.Enqueue(DialogResult.Yes)
                             ' Row 0, Heizungsart, has assignments, so after Yes the delete is
                             ' refused and T_BEZUGSGROESSEN keeps its five rows.
                             s.Click(dlg.dgBezugsgroessen, 0, "colDelete")
                             dlg.Close()
                         End Sub, Sub() s.Main.cmnuBezugsgroessenBearbeiten.PerformClick())
            Assert.Equal({"Das Feld Bezugsgröße darf nicht leer sein!", "Die Bezugsgröße existiert in diesem Bereich bereits!", "Wollen Sie die Daten der Zeile wirklich löschen? ", "Die Bezugsgröße konnte nicht gelöscht werden da es zu jener Zuweisungen gibt!"}, s.Messages)
            Assert.Equal(5, s.Query("select * from T_BEZUGSGROESSEN").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub KeywordDialogAddsAReportFunction()
        Using s As New Screen()
            s.WithDialog(Sub(frm)
                             Dim dlg = CType(frm, FEintragAdd)
                             ' The dialog starts with the two existing keywords.
                             Assert.Equal({"Instandhaltung", "Flächenmanagement"}, Column(dlg.dgEintraege, "colSchlagwort"))
                             dlg.tbEintrag.Text = "Wartung"
                             dlg.cmdAdd.PerformClick()
                             dlg.Close()
                         End Sub, Sub() s.Main.cmnuSchlagwoerterDefinieren.PerformClick())
            ' The new keyword is stored with Unterscheidung 'Bezugsgroesse'.
            Assert.Equal("Bezugsgroesse", s.Query("select Unterscheidung from T_DOC_SCHLAGWORT where Schlagwort = 'Wartung'").Rows(0)(0))
            ' Choosing area index 2 reloads the report functions, which then include the new
            ' keyword.
            s.Main.cmbBereich.SelectedIndex = 2
            s.Pump()
            Assert.Contains("Wartung", s.Main.cbFunktionenBericht.Items.Cast(Of DataRowView).Select(Function(r) r("Schlagwort").ToString()))
        End Using
    End Sub

End Class
