''' <summary>
''' Tests the assignment panel of the main screen through Screen. A click on a matrix cell picks an
''' object and a quantity, the input controls and Add write a new assignment, and the detail grid
''' edits or deletes existing ones. Each test checks the result in T_BEZUGSGROESSEN_ZUWEISUNGEN
''' through Query, in the matrix through Cell, and in the message boxes Screen answered. Row indexes
''' follow the opening order checked in MainScreenTests: row 0 is 12/000, 1 is 12/004, 2 is 12/007,
''' 4 is 13/001 and 5 is 20/000.
''' </summary>
Public Class AssignmentTests

    ''' <summary>
    ''' Builds a date in the current year, so it falls inside the period the matrix shows when it
    ''' opens (1 January to 31 December).
    ''' </summary>
    Private Shared Function Year(month As Integer, day As Integer) As Date
        Return New Date(Date.Now.Year, month, day)
    End Function

    <Fact>
    Public Sub AddingAValueEndsTheOpenAssignmentTheDayBefore()
        Using s As New Screen()
            Dim m = s.Main
            s.Click(m.dgMatrix, 1, "colBEZG_3")
            m.tbEingabewert.Text = "900"
            m.tbAnmerkung.Text = "Umbau"
            ' The new value is valid from 1 July, so the open 850 assignment must end on 30 June
            ' and the new 900 one stays open with a null DateTo.
            m.dtpGueltigVon.Value = Year(7, 1)
            m.btnAddBezugEingabe.PerformClick()
            s.Pump()
            Dim rows = s.Query("select Eingabewert, Anmerkung, DateFrom, DateTo from T_BEZUGSGROESSEN_ZUWEISUNGEN where LIEGID = '12' and OBJID = '004' and BezugsRefID = 3 order by DateFrom")
            Assert.Equal({"850", "900"}, rows.AsEnumerable().Select(Function(r) r("Eingabewert").ToString()))
            Assert.Equal(Year(6, 30), CDate(rows(0)("DateTo")))
            Assert.True(IsDBNull(rows(1)("DateTo")))
            Assert.Equal(2, m.dgBezugDaten.Rows.Count)
            ' Two values valid in the shown year make the cell read **VARIIERT** instead of either
            ' value.
            Assert.Equal("**VARIIERT**", s.Cell("12/004", "colBEZG_3").Value)

            ' the last value and remark added for the quantity prefill the input of another object
            s.Click(m.dgMatrix, 5, "colBEZG_3")
            Assert.Equal("900", m.tbEingabewert.Text)
            Assert.Equal("Umbau", m.tbAnmerkung.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyTextValueIsRefused()
        Using s As New Screen()
            s.Click(s.Main.dgMatrix, 2, "colBEZG_1")
            ' An empty text is refused with a message before anything is written, so 12/007 gets
            ' no assignment.
            s.Main.tbEingabewert.Text = ""
            s.Main.btnAddBezugEingabe.PerformClick()
            s.Pump()
            Assert.Equal({"Eingabewert kann bei der Zuweisung nicht leer sein!"}, s.Messages)
            Assert.Equal(0, s.Query("select * from T_BEZUGSGROESSEN_ZUWEISUNGEN where LIEGID = '12' and OBJID = '007'").Rows.Count)

            ' nor does the refusal end the object's open assignment
            s.Click(s.Main.dgMatrix, 1, "colBEZG_3")
            ' A second Add, now on 12/004; the check below shows that its open assignment still
            ' has a null DateTo afterwards.
            s.Main.btnAddBezugEingabe.PerformClick()
            s.Pump()
            Assert.True(IsDBNull(s.Query("select DateTo from T_BEZUGSGROESSEN_ZUWEISUNGEN where LIEGID = '12' and OBJID = '004' and BezugsRefID = 3").Rows(0)(0)))
        End Using
    End Sub

    <Fact>
    Public Sub AddingABooleanValueShowsInTheMatrix()
        Using s As New Screen()
            s.Click(s.Main.dgMatrix, 5, "colBEZG_5")
            ' Quantity 5 is a boolean, so the check box takes the input; the matrix cell then
            ' holds the Boolean True.
            s.Main.chkEingabewert.Checked = True
            s.Main.dtpGueltigVon.Value = Year(3, 1)
            s.Main.btnAddBezugEingabe.PerformClick()
            s.Pump()
            Assert.Equal(True, s.Cell("20/000", "colBEZG_5").Value)
        End Using
    End Sub

    <Fact>
    Public Sub EditedAssignmentsAreSavedAndPendingEditsAreAskedAbout()
        Using s As New Screen()
            Dim m = s.Main
            s.Click(m.dgMatrix, 4, "colBEZG_1")
            m.dgBezugDaten.Rows(0).Cells("colAnmerkung").Value = "Kessel neu"
            m.dgBezugDaten.EndEdit()
            ' Committing an edit in the detail grid is what enables Save.
            Assert.True(m.cmdSave.Enabled)
            m.cmdSave.PerformClick()
            s.Pump()
            Assert.Equal("Änderungen wurden erfolgreich gespeichert!", s.Messages.Last())
            Assert.Equal("Kessel neu", s.Query("select Anmerkung from T_BEZUGSGROESSEN_ZUWEISUNGEN where LIEGID = '13' and OBJID = '001'").Rows(0)(0))

            m.dgBezugDaten.Rows(0).Cells("colEingabe").Value = "Pellets"
            m.dgBezugDaten.EndEdit()
            ' Yes answers the save question raised when the edited row is left; it is Messages(1)
            ' because Messages(0) is the earlier success message.
            s.Answers.Enqueue(DialogResult.Yes)
            s.Click(m.dgMatrix, 0, "colBEZG_4")
            Assert.Equal("Wollen Sie die Änderungen speichern?", s.Messages(1))
            ' After saving, the click still goes through: the boolean column shows the check box
            ' and becomes current, and the reloaded matrix shows Pellets.
            Assert.True(m.chkEingabewert.Visible)
            Assert.Equal("colBEZG_4", m.dgMatrix.CurrentCell.OwningColumn.Name)
            Assert.Equal("Pellets", s.Query("select Eingabewert from T_BEZUGSGROESSEN_ZUWEISUNGEN where LIEGID = '13' and OBJID = '001'").Rows(0)(0))
            Assert.Equal("Pellets", s.Cell("13/001", "colBEZG_1").Value)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAnAssignmentAsksFirst()
        Using s As New Screen()
            Dim m = s.Main
            s.Click(m.dgMatrix, 0, "colBEZG_1")
            ' No to the delete question keeps both assignments of 12/000 (Gas and Fernwärme); the
            ' Yes that follows deletes row 0, Gas.
            s.Answers.Enqueue(DialogResult.No)
            s.Click(m.dgBezugDaten, 0, "colDelete")
            Assert.Equal(2, m.dgBezugDaten.Rows.Count)
            s.Answers.Enqueue(DialogResult.Yes)
            s.Click(m.dgBezugDaten, 0, "colDelete")
            Assert.Equal({"Fernwärme"}, m.dgBezugDaten.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("colEingabe").Value))
            ' With only Fernwärme left, the cell shows that value instead of **VARIIERT**.
            Assert.Equal("Fernwärme", s.Cell("12/000", "colBEZG_1").Value)
        End Using
    End Sub

End Class
