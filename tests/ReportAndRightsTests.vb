Imports ISH.RKVView.CommonUIControls.Tools

Public Class ReportAndRightsTests

    <Fact>
    Public Sub SelectAllAndDeselectAllTickTheReportColumn()
        Using s As New Screen()
            s.Main.cmnuSelectAll.PerformClick()
            ' Select all ticks colSelectReport in every matrix row, and deselect all clears it in
            ' every row.
            Assert.All(s.Main.dgMatrix.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(True, r.Cells("colSelectReport").Value))
            s.Main.cmnuDeselectAll.PerformClick()
            Assert.All(s.Main.dgMatrix.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(False, r.Cells("colSelectReport").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ReportGetsTheTickedObjects()
        Using s As New Screen()
            s.Main.cmdReport.PerformClick()
            s.Pump()
            ' With no row ticked, the report is refused with this message.
            Assert.Equal({"Es wurde kein Bezug festgelegt"}, s.Messages)

            s.Cell("12/000", "colSelectReport").Value = True
            s.Cell("12/004", "colSelectReport").Value = True
            ' as the grid does when the click on Berichte takes the focus from it
            s.Main.BindingContext(s.Main.dgMatrix.DataSource).EndCurrentEdit()
            s.Main.cmdReport.PerformClick()
            s.Pump()
            ' FReports is not modal, so the test finds it among the open forms.
            Dim report = Application.OpenForms.OfType(Of FReports).Single()
            Assert.Equal("'12'", report.SQLParameters("@bezugliegid"))
            ' Only 12/004 reaches @bezugobjid, quoted as LiegID-ObjID, while the report's data
            ' grid lists both ticked objects.
            Assert.Equal("'12-004'", report.SQLParameters("@bezugobjid"))
            Assert.Equal("Instandhaltung", report.SQLParameters("@FunktionBericht"))
            Assert.Equal({"000", "004"}, report.dgData.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("OBJID").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ReadOnlyRightsLeaveTheEditingControlsDisabled()
        Using s As New Screen(readOnlyUser:=True)
            Dim m = s.Main
            Assert.False(m.btnVerwaltung.Enabled)
            ' A read-only user can still list assignments, but the input, Add and Save stay
            ' disabled even after a cell click.
            Assert.False(m.dgBezugDaten.Enabled)
            s.Click(m.dgMatrix, 0, "colBEZG_1")
            Assert.Equal(2, m.dgBezugDaten.Rows.Count)
            Assert.False(m.tbEingabewert.Enabled)
            Assert.False(m.btnAddBezugEingabe.Enabled)
            Assert.False(m.cmdSave.Enabled)
        End Using
    End Sub

End Class
