Public Class MainScreenTests

    <Fact>
    Public Sub OpenShowsAreasBooleansCurrentYearAndOneRowPerObject()
        Using s As New Screen()
            Dim m = s.Main
            Assert.Equal("Alle Bereiche", m.cmbBereich.Text)
            Assert.Equal({"Alle Bereiche", "Technik", "Nutzung", "Energie"}, m.cmbBereich.Items.Cast(Of DataRowView).Select(Function(r) r("Bereich").ToString()))
            Assert.Equal({"Alle BooleanSpalten", "Aufzug", "Denkmalschutz", "Photovoltaik"}, m.cbBooleanColumns.Items.Cast(Of DataRowView).Select(Function(r) r("Bezugsgroesse").ToString()))
            Assert.Equal(New Date(Date.Now.Year, 1, 1), m.dtpMatrixVon.Value.Date)
            Assert.Equal(New Date(Date.Now.Year, 12, 31), m.dtpMatrixBis.Value.Date)
            Assert.Equal({"12/000", "12/004", "12/007", "13/000", "13/001", "20/000"}, s.Rows())
            Assert.Equal("850", s.Cell("12/004", "colBEZG_3").Value)
            Assert.Equal(True, s.Cell("12/000", "colBEZG_4").Value)
            Assert.True(m.btnVerwaltung.Enabled)
        End Using
    End Sub

End Class
