Imports System.Globalization
Imports ISH.XMLStructure

''' <summary>
''' Data layer of the reference quantities: areas (Bereiche), quantities (Bezugsgroessen) and their
''' assignments to objects over time. Values go in as parameters @p0, @p1, ...; dates are stored as
''' days ("yyyy-MM-dd"), an assignment without DateTo is open.
''' </summary>
Public Module BezugDBLayer

    Private Const ZuweisungSelect As String = "select z.Autoid, z.LIEGID, z.OBJID, z.BezugsRefID, z.Eingabewert, " &
        "case when lower(b.Typ) = 'boolean' then (case when lower(z.Eingabewert) = 'true' then 'True' else 'False' end) else z.Eingabewert end as ShowValue, " &
        "z.Anmerkung, z.DateFrom, z.DateTo from T_BEZUGSGROESSEN_ZUWEISUNGEN z join T_BEZUGSGROESSEN b on b.AutoID = z.BezugsRefID "

    Public Function GetAllBezugsgroessenBereiche(ds As ISHDataSource) As DataTable
        Return Query(ds, "select ID, Bereich, ColorCode from T_BEZUGSGROESSEN_BEREICHE order by ID")
    End Function

    Public Function CheckIfBereichExists(ds As ISHDataSource, bereich As String) As Boolean
        Return Query(ds, "select ID from T_BEZUGSGROESSEN_BEREICHE where Bereich = @p0", bereich).Rows.Count > 0
    End Function

    ''' <summary>Inserts the area when id is -1, else updates the area with that id.</summary>
    Public Sub InsertUpdateBezugsgroessenBereich(ds As ISHDataSource, id As Integer, bereich As String, colorCode As Integer)
        If id = -1 Then
            Execute(ds, "insert into T_BEZUGSGROESSEN_BEREICHE (Bereich, ColorCode) values (@p0, @p1)", bereich, colorCode)
        Else
            Execute(ds, "update T_BEZUGSGROESSEN_BEREICHE set Bereich = @p0, ColorCode = @p1 where ID = @p2", bereich, colorCode, id)
        End If
    End Sub

    Public Function CheckIfBereichHasBezugsgroessen(ds As ISHDataSource, id As Integer) As Boolean
        Return Query(ds, "select AutoID from T_BEZUGSGROESSEN where BereichID = @p0", id).Rows.Count > 0
    End Function

    Public Sub DeleteBereich(ds As ISHDataSource, id As Integer)
        Execute(ds, "delete from T_BEZUGSGROESSEN_BEREICHE where ID = @p0", id)
    End Sub

    ''' <summary>The quantities of an area (-1: of every area) with the area's name and colour.</summary>
    Public Function GetAllBezugsgroessenByBereich(ds As ISHDataSource, bereichID As Integer) As DataTable
        Return Query(ds, "select b.AutoID, b.Bezugsgroesse, b.Typ, b.Anmerkung, b.BereichID, r.Bereich, r.ColorCode from T_BEZUGSGROESSEN b " &
                     "left join T_BEZUGSGROESSEN_BEREICHE r on r.ID = b.BereichID where @p0 = -1 or b.BereichID = @p0 order by b.BereichID, b.AutoID", bereichID)
    End Function

    Public Function GetAllBooleanColumnsByBereich(ds As ISHDataSource, bereichID As Integer) As DataTable
        Return Query(ds, "select AutoID as Autoid, Bezugsgroesse from T_BEZUGSGROESSEN where lower(Typ) = 'boolean' and (@p0 = -1 or BereichID = @p0) order by AutoID", bereichID)
    End Function

    ''' <summary>
    ''' The assignments of the area's quantities valid in von..bis; with the filter on, only those of
    ''' the chosen boolean quantity ("-1": of every boolean quantity).
    ''' </summary>
    Public Function GetBezugsgroessenZuweisungenbyBereichAndGueltigkeit(ds As ISHDataSource, bereichID As Integer, von As Date, bis As Date, filterOn As Boolean, booleanAutoid As String) As DataTable
        Return Query(ds, ZuweisungSelect & "where (@p0 = -1 or b.BereichID = @p0) and z.DateFrom <= @p2 and (z.DateTo is null or z.DateTo >= @p1) " &
                     "and (@p3 = 0 or (lower(b.Typ) = 'boolean' and (@p4 = -1 or b.AutoID = @p4))) order by z.DateFrom, z.Autoid",
                     bereichID, DayText(von), DayText(bis), If(filterOn, 1, 0), CInt(booleanAutoid))
    End Function

    ''' <summary>Every object, in a stable order; the screen applies the boolean filter itself.</summary>
    Public Function GetAlleLiegenschaften(ds As ISHDataSource, zuweisungen As DataTable, filterOn As Boolean, booleanAutoid As String) As DataTable
        Return Query(ds, "select LIEGID, OBJID, Wirtschaftskoerper, Objektbezeichnung, Eigentuemer, Objekttyp from T_LIEGENSCHAFTEN order by LIEGID, OBJID")
    End Function

    ''' <summary>All assignments of one quantity to one object, oldest first.</summary>
    Public Function GetBezugsgroessenZuweisungenByBezugID(ds As ISHDataSource, bezugID As Integer, liegID As String, objID As String) As DataTable
        Return Query(ds, ZuweisungSelect & "where z.BezugsRefID = @p0 and z.LIEGID = @p1 and z.OBJID = @p2 order by z.DateFrom, z.Autoid", bezugID, liegID, objID)
    End Function

    ''' <summary>The open assignment of one quantity to one object; empty when there is none.</summary>
    Public Function GetLastActiveBezugEingabe(ds As ISHDataSource, liegID As String, objID As String, bezugID As Integer) As DataTable
        Return Query(ds, ZuweisungSelect & "where z.BezugsRefID = @p0 and z.LIEGID = @p1 and z.OBJID = @p2 and z.DateTo is null order by z.DateFrom desc", bezugID, liegID, objID)
    End Function

    Public Sub InsertBezugsgroessenZuweisungen(ds As ISHDataSource, liegID As String, objID As String, bezugID As Integer, eingabewert As String, anmerkung As String, gueltigVon As Date)
        Execute(ds, "insert into T_BEZUGSGROESSEN_ZUWEISUNGEN (LIEGID, OBJID, BezugsRefID, Eingabewert, Anmerkung, DateFrom) values (@p0, @p1, @p2, @p3, @p4, @p5)",
                liegID, objID, bezugID, eingabewert, anmerkung, DayText(gueltigVon))
    End Sub

    Public Sub UpdateBezugsgroessenZuweisungen(ds As ISHDataSource, row As DataRow)
        Execute(ds, "update T_BEZUGSGROESSEN_ZUWEISUNGEN set Eingabewert = @p0, Anmerkung = @p1, DateFrom = @p2, DateTo = @p3 where Autoid = @p4",
                row("Eingabewert"), row("Anmerkung"), DayText(row("DateFrom")), DayText(row("DateTo")), row("Autoid"))
    End Sub

    Public Sub DeleteBezugsgroesseZuweisung(ds As ISHDataSource, autoid As Integer)
        Execute(ds, "delete from T_BEZUGSGROESSEN_ZUWEISUNGEN where Autoid = @p0", autoid)
    End Sub

    Public Function CheckIfBezugsgroesseExists(ds As ISHDataSource, bezugsgroesse As String, bereichID As Integer) As Boolean
        Return Query(ds, "select AutoID from T_BEZUGSGROESSEN where Bezugsgroesse = @p0 and BereichID = @p1", bezugsgroesse, bereichID).Rows.Count > 0
    End Function

    Public Sub InsertBezugsgroesse(ds As ISHDataSource, bezugsgroesse As String, typ As String, bereichID As Integer)
        Execute(ds, "insert into T_BEZUGSGROESSEN (Bezugsgroesse, Typ, BereichID) values (@p0, @p1, @p2)", bezugsgroesse, typ, bereichID)
    End Sub

    Public Sub UpdateBezugsgroesse(ds As ISHDataSource, autoID As Integer, bezugsgroesse As String, anmerkung As Object)
        Execute(ds, "update T_BEZUGSGROESSEN set Bezugsgroesse = @p0, Anmerkung = @p1 where AutoID = @p2", bezugsgroesse, anmerkung, autoID)
    End Sub

    Public Function CheckIfBezugsgroesseHasZuweisungen(ds As ISHDataSource, autoID As Integer) As Boolean
        Return Query(ds, "select Autoid from T_BEZUGSGROESSEN_ZUWEISUNGEN where BezugsRefID = @p0", autoID).Rows.Count > 0
    End Function

    Public Sub DeleteBezugsgroesse(ds As ISHDataSource, autoID As Integer)
        Execute(ds, "delete from T_BEZUGSGROESSEN where AutoID = @p0", autoID)
    End Sub

    ''' <summary>A date as the text of the day it falls on ("yyyy-MM-dd"); DBNull stays empty.</summary>
    Private Function DayText(value As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) Then
            Return DBNull.Value
        End If
        Return CDate(value).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    Private Function CreateCommand(ds As ISHDataSource, sql As String, values() As Object) As DbCommand
        Dim cmd As DbCommand = ds.Connection.CreateCommand()
        cmd.CommandText = sql
        For i As Integer = 0 To values.Length - 1
            Dim p As DbParameter = cmd.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = values(i)
            cmd.Parameters.Add(p)
        Next
        Return cmd
    End Function

    Private Sub Execute(ds As ISHDataSource, sql As String, ParamArray values() As Object)
        Using cmd As DbCommand = CreateCommand(ds, sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reads the result into a plain table, without keys or read-only columns, so the screens can
    ''' edit it; its rows start Unchanged.
    ''' </summary>
    Private Function Query(ds As ISHDataSource, sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As DbCommand = CreateCommand(ds, sql, values), reader As DbDataReader = cmd.ExecuteReader()
            For i As Integer = 0 To reader.FieldCount - 1
                dt.Columns.Add(reader.GetName(i), reader.GetFieldType(i))
            Next
            Dim rowValues(reader.FieldCount - 1) As Object
            While reader.Read()
                reader.GetValues(rowValues)
                dt.Rows.Add(rowValues)
            End While
        End Using
        dt.AcceptChanges()
        Return dt
    End Function

End Module
