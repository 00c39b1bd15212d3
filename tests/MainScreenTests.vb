''' <summary>
''' Checks what the main screen shows over the sample database and how its area, period and filter
''' controls change it. Each test opens a fresh Screen, sets a control, pumps the message loop so
''' the screen can reload, and reads the matrix through Rows and Cell, where a row is named
''' "LiegID/ObjID" and value column names start with colBEZG_. The six rows asserted on opening give
''' the row indexes that the other test classes use.
''' </summary>
Public Class MainScreenTests

    <Fact>
    Public Sub OpenShowsAreasBooleansCurrentYearAndOneRowPerObject()
        Using s As New Screen()
            Dim m = s.Main
            ' The screen opens on "Alle Bereiche", the first entry of the area list, and on the
            ' whole current year.
            Assert.Equal("Alle Bereiche", m.cmbBereich.Text)
            Assert.Equal({"Alle Bereiche", "Technik", "Nutzung", "Energie"}, m.cmbBereich.Items.Cast(Of DataRowView).Select(Function(r) r("Bereich").ToString()))
            Assert.Equal({"Alle BooleanSpalten", "Aufzug", "Denkmalschutz", "Photovoltaik"}, m.cbBooleanColumns.Items.Cast(Of DataRowView).Select(Function(r) r("Bezugsgroesse").ToString()))
            Assert.Equal(New Date(Date.Now.Year, 1, 1), m.dtpMatrixVon.Value.Date)
            Assert.Equal(New Date(Date.Now.Year, 12, 31), m.dtpMatrixBis.Value.Date)
            ' One row per object, in this order, whether or not the object has assignments.
            Assert.Equal({"12/000", "12/004", "12/007", "13/000", "13/001", "20/000"}, s.Rows())
            Assert.Equal("850", s.Cell("12/004", "colBEZG_3").Value)
            Assert.Equal(True, s.Cell("12/000", "colBEZG_4").Value)
            Assert.True(m.btnVerwaltung.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnAreaKeepsItsQuantitiesColoursHeadersAndLoadsReportFunctions()
        Using s As New Screen()
            ' a quantity of another type, with one assignment, gets no value column
            s.Query("insert into T_BEZUGSGROESSEN (AutoID, Bezugsgroesse, Typ, BereichID) values (6, 'Stockwerke', 'Zahl', 1); " &
                    "insert into T_BEZUGSGROESSEN_ZUWEISUNGEN (LIEGID, OBJID, BezugsRefID, Eingabewert, DateFrom) values ('12', '000', 6, '3', '2000-01-01')")
            ' Index 1 is Technik, so only its quantities Heizungsart and Aufzug keep value
            ' columns, and no message may appear.
            s.Main.cmbBereich.SelectedIndex = 1
            s.Pump()
            Assert.Empty(s.Messages)
            Assert.Equal(6, s.Rows().Count)
            Dim values = s.Main.dgMatrix.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Name.StartsWith("colBEZG_")).ToList()
            Assert.Equal({"Heizungsart", "Aufzug"}, values.Select(Function(c) c.HeaderText))
            Assert.Equal(Color.FromArgb(-5383962), values(0).HeaderCell.Style.BackColor)
            Assert.Equal("Technik" & vbCrLf & "Art der Wärmeerzeugung", values(0).HeaderCell.ToolTipText)
            ' Choosing an area also loads its report functions, here three.
            Assert.Equal({"Instandhaltung", "Flächenmanagement", "Systemauswertung"}, s.Main.cbFunktionenBericht.Items.Cast(Of DataRowView).Select(Function(r) r("Schlagwort").ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub PeriodShowsValuesValidInItAndMarksVariedAndUnassignedCells()
        Using s As New Screen()
            ' 12/000 has Gas and Fernwärme both valid in the current year, so the cell reads
            ' **VARIIERT** and its tooltip lists each value.
            Dim heizung = s.Cell("12/000", "colBEZG_1")
            Assert.Equal("**VARIIERT**", heizung.Value)
            Assert.Contains("Wert: Gas", heizung.ToolTipText)
            Assert.Contains("Wert: Fernwärme", heizung.ToolTipText)
            Dim unassigned = s.Cell("20/000", "colBEZG_5")
            ' Reading FormattedValue makes the grid format the cell, as painting would, before the
            ' grey background of an unassigned cell is checked.
            Dim formatted = unassigned.FormattedValue
            Assert.Equal(Color.FromArgb(237, 237, 237), unassigned.Style.BackColor)

            ' after a click on a column header, which .NET's grid reports as a cell click in row -1
            GetType(DataQualityManagement).GetMethod("dgMatrix_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                Invoke(s.Main, {s.Main.dgMatrix, New DataGridViewCellEventArgs(s.Main.dgMatrix.Columns("colBEZG_1").Index, -1)})
            ' The previous year runs from 1 January to 31 December of last year; only Gas was
            ' valid then, and 12/004 had nothing, so its cell is empty.
            s.Main.btnPrevYear.PerformClick()
            s.Pump()
            Assert.Equal(New Date(Date.Now.Year - 1, 1, 1), s.Main.dtpMatrixVon.Value.Date)
            Assert.Equal("Gas", s.Cell("12/000", "colBEZG_1").Value)
            Assert.Equal("", s.Cell("12/004", "colBEZG_3").Value)

            ' Two clicks move from last year to next year, where only Fernwärme is valid.
            s.Main.btnNextYear.PerformClick()
            s.Main.btnNextYear.PerformClick()
            s.Pump()
            Assert.Equal("Fernwärme", s.Cell("12/000", "colBEZG_1").Value)
            s.Main.btnCurrentYear.PerformClick()
            s.Pump()
            Assert.Equal(New Date(Date.Now.Year, 12, 31), s.Main.dtpMatrixBis.Value.Date)
        End Using
    End Sub

    <Fact>
    Public Sub BooleanFilterKeepsObjectsWithOrWithoutAnAssignment()
        Using s As New Screen()
            ' With the filter on and "Alle BooleanSpalten" chosen, only objects with an assignment
            ' to some boolean quantity remain.
            s.Main.chkBooleanFilter.Checked = True
            s.Pump()
            Assert.Equal({"12/000", "12/004", "13/000"}, s.Rows())
            ' Index 2 is Denkmalschutz, which only 12/000 has an assignment for.
            s.Main.cbBooleanColumns.SelectedIndex = 2
            s.Pump()
            Assert.Equal({"12/000"}, s.Rows())
            ' Without values inverts the test: the five objects other than 12/000 remain.
            s.Main.rbOnlyWithoutValues.Checked = True
            s.Pump()
            Assert.Equal({"12/004", "12/007", "13/000", "13/001", "20/000"}, s.Rows())
        End Using
    End Sub

    <Fact>
    Public Sub FilterBoxNarrowsRowsAndCountsThem()
        Using s As New Screen()
            s.Main.DataGridFilterBox1.Text = "Schule"
            ' Pumps 800 ms instead of the default 100 before the rows are read.
            s.Pump(800)
            Assert.Equal({"13/000", "13/001"}, s.Rows())
            Assert.Equal("2 Datensätze gefunden", s.Main.lblFilterCount.Text)
            s.Main.DataGridFilterBox1.Text = "nirgends"
            s.Pump(800)
            Assert.Empty(s.Rows())
            Assert.Equal("keine Daten gefunden!", s.Main.lblFilterCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAValueCellListsItsAssignmentsAndChoosesTheInput()
        Using s As New Screen()
            Dim m = s.Main
            ' Row 0 is 12/000; the detail grid lists its two assignments and the text box takes
            ' input.
            s.Click(m.dgMatrix, 0, "colBEZG_1")
            Assert.Equal({"Gas", "Fernwärme"}, m.dgBezugDaten.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("colEingabe").Value))
            Assert.True(m.tbEingabewert.Visible AndAlso m.tbEingabewert.Enabled)
            ' A boolean column swaps the text box for the check box.
            s.Click(m.dgMatrix, 0, "colBEZG_4")
            Assert.True(m.chkEingabewert.Visible)
            Assert.False(m.tbEingabewert.Visible)
            Assert.Equal(1, m.dgBezugDaten.Rows.Count)
            ' A click on a key column rather than a value column disables adding and the input.
            s.Click(m.dgMatrix, 0, "colLiegID")
            Assert.False(m.btnAddBezugEingabe.Enabled)
            Assert.False(m.chkEingabewert.Enabled)
        End Using
    End Sub

End Class
