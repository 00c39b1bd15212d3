' Shows a matrix with one row per LiegID/ObjID pair and one column per Bezugsgröße of the chosen
' area, lets users with write rights keep dated assignments for one matrix cell, and opens a
' report for the ticked rows. LoadBezugsgroessenByBereich is the core step. It rebuilds the grid
' columns and the backing m_dtMatrixTable from BezugDBLayer data, using the date pickers, the area
' combo and the boolean filter, and nearly every handler calls it afterwards. Clicking a value
' cell stores its LiegID, ObjID and reference id in the m_MatrixSelectedCell fields and loads that
' cell's assignments into dgBezugDaten. Adding, saving and deleting then act on those fields,
' rebuild the matrix and make m_SelectedRowIndex/m_SelectedColumnIndex current again. An enabled
' cmdSave marks unsaved edits in dgBezugDaten.
Imports ISH
Imports ISH.BLL
Imports ISH.BLL.FMCommon
Imports ISH.XMLStructure
Imports System.Collections.Generic
Imports ISH.BLL.LROOE
Imports ISH.PlugInLib
Imports System.Drawing
Imports ISH.RKVView.CommonUIControls
Imports ISH.RKVView.CommonUIControls.Tools
Imports System.Linq

''' <summary>
''' ProvidedName serves as the plug-in name and as the security key; CheckRights uses the same name
''' to look up the inherited policy.
''' </summary>
<PlugInInfo(DataQualityManagement.ProvidedName, True, DataQualityManagement.ProvidedName)>
<SecurityInfo(DataQualityManagement.ProvidedName)>
Public Class DataQualityManagement
    Inherits AbstractPlugInUC

    ''' <summary>
    ''' Set by CheckDataSource only when the active project holds the data source named in the
    ''' settings; while it is Nothing, SetFilter skips the rebuild.
    ''' </summary>
    Private m_ds As ISHDataSource
    ''' <summary>
    ''' Rebuilt by each matrix load. Besides the bound columns it holds table-only columns
    ''' (CheckboxState and one TOOLTIP_&lt;id&gt; per reference), which CellFormatting reads for
    ''' tooltips; cmdReport reads SelectReport from it.
    ''' </summary>
    Private m_dtMatrixTable As DataTable
    ''' <summary>
    ''' Assignment rows of the selected matrix cell, bound to dgBezugDaten. Speichern writes back
    ''' its Modified rows, and the delete handler reads Autoid from it by grid row index.
    ''' </summary>
    Private m_dtBezugEingabe As DataTable
    ''' <summary>
    ''' ID of the chosen area; the "Alle Bereiche" row carries -1. It stays 0 until the area combo
    ''' reports a selection.
    ''' </summary>
    Private m_SelectedBereichID As Integer
    ''' <summary>
    ''' Assignments within the picker date range, searched per row and reference with
    ''' DataTable.Select while the matrix is built.
    ''' </summary>
    Private m_dtBezugsgroessenZuweisung As DataTable
    ''' <summary>
    ''' The three selected-cell ids are set when a value column is clicked and reset to "" by a
    ''' click elsewhere. The add handler refuses when LiegID or BezugID is empty.
    ''' </summary>
    Private m_MatrixSelectedCellLiegID As String
    Private m_MatrixSelectedCellObjID As String
    ''' <summary>
    ''' Only the number after "BEZG_", e.g. "12" for a column bound to "BEZG_12".
    ''' </summary>
    Private m_MatrixSelectedCellBezugID As String
    ''' <summary>
    ''' These two flags tell which input matches the selected cell. LoadStrukturdgBezugDaten picks
    ''' the Eingabe column type from them, and Speichern turns an empty checkbox value into "False".
    ''' </summary>
    Private m_IsCheckBoxCell As Boolean
    Private m_IsTextBoxCell As Boolean
    ''' <summary>
    ''' Last value and remark added, keyed by reference id only, so a click on any row of the same
    ''' reference column prefills the input boxes with them.
    ''' </summary>
    Private m_DicAddedValues As Dictionary(Of String, String)
    Private m_DicAddedAnmerkungen As Dictionary(Of String, String)
    ''' <summary>
    ''' Last clicked cell, starting at 0/0. It is used to tell a click on a new cell from a repeat
    ''' and to restore the current cell after a rebuild.
    ''' </summary>
    Private m_SelectedColumnIndex As Integer
    Private m_SelectedRowIndex As Integer
    ''' <summary>
    ''' While True, dgMatrix_CellFormatting returns at once.
    ''' </summary>
    Private m_BlockCellFormatting As Boolean = False
    Private m_BlockComboChangeEvent As Boolean = False
    ''' <summary>
    ''' Starts empty and is filled in FLMain_Load, once the designer controls exist. CheckDataSource
    ''' and CheckRights enable or disable the listed controls together.
    ''' </summary>
    Private editControls As New List(Of Control)

    ''' <summary>
    ''' Nothing until CheckRights runs; AllowWrite, AllowRead and several handlers read it.
    ''' </summary>
    Private m_SecPolicy As LROOESecurityPolicy
    ''' <summary>
    ''' Stays -1 unless a data source was found and a current user is known.
    ''' </summary>
    Private m_UID As Integer = -1
    ''' <summary>
    ''' Gate for LoadBezugsgroessenByBereich. It is False while Bezugsgroessen_Load binds combos and
    ''' sets dates, because those steps fire change events that would otherwise rebuild the matrix
    ''' too early.
    ''' </summary>
    Private m_LoadData As Boolean


    Public Const ProvidedName As String = "DataQualityManagement"
    ''' <summary>
    ''' Reads m_SecPolicy, so it needs CheckRights to have run first.
    ''' </summary>
    Public ReadOnly Property AllowWrite As Boolean
        Get
            Return m_SecPolicy.AllowWrite
        End Get
    End Property
    Public ReadOnly Property AllowRead As Boolean
        Get
            Return m_SecPolicy.AllowRead
        End Get
    End Property

    ''' <summary>
    ''' CheckDataSource first disables every edit control. CheckRights runs whether or not a data
    ''' source was found, so the controls end up following the policy either way, and the user ID is
    ''' taken only when the data source exists.
    ''' </summary>
    Private Sub FLMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        editControls = New List(Of Control)({btnVerwaltung, tbEingabewert, chkEingabewert, tbAnmerkung, dtpGueltigVon, btnAddBezugEingabe, cmdSave, dgBezugDaten})

        If CheckDataSource() Then
            CheckRights()
            CheckRights()
            If LROOESecurityProvider.CurrentUser IsNot Nothing Then
                m_UID = LROOESecurityProvider.CurrentUser.ID
            End If
        End If
        CheckRights()
        LoadHeader()
    End Sub

    ''' <summary>
    ''' Both branches disable all edit controls. Only the success branch stores the data source and
    ''' returns True, so callers can rely on m_ds being set only after a True result.
    ''' </summary>
    Private Function CheckDataSource() As Boolean
        If XMLProject.ActiveProject IsNot Nothing AndAlso XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource) IsNot Nothing Then
            ' the names of the datasource in the user.config file (DataSource from My.Settings)
            ' and in the project file must match
            editControls.ForEach(Sub(ctl) ctl.Enabled = False)
            m_ds = XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource)

            Return True
        Else
            editControls.ForEach(Sub(ctl) ctl.Enabled = False)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads the policy inherited for ProvidedName. The edit controls take AllowWrite only for a
    ''' group level of 500 or less; for example, level 300 with write rights enables them, while
    ''' level 600 leaves them as CheckDataSource set them (disabled).
    ''' </summary>
    Private Sub CheckRights()
        m_SecPolicy = LROOESecurityProvider.GetInheritedSecPolicy(ProvidedName)
        If m_SecPolicy.GroupLevel <= 500 Then
            editControls.ForEach(Sub(ctl) ctl.Enabled = AllowWrite)
        End If
    End Sub

    ''' <summary>
    ''' Creates a ucHeader with reports and help hidden, the plug-in name as title and fill docking.
    ''' </summary>
    Private Sub LoadHeader()
        Dim header As New PlugInLib.ucHeader
        header.ShowReports = False
        header.ShowHelp = False
        header.Title = ProvidedName
        header.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The grids exist only after InitializeComponent, so they are registered with
    ''' DataGridViewServiceProvider after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        DataGridViewServiceProvider.Register(dgMatrix)
        DataGridViewServiceProvider.Register(dgBezugDaten)
    End Sub
    ''' <summary>
    ''' Order matters here. The boolean combo must be bound before any rebuild, because the rebuild
    ''' reads cbBooleanColumns.SelectedItem. m_LoadData stays False until the dictionaries exist and
    ''' the dates are set, and then one rebuild runs at the end.
    ''' </summary>
    Public Sub Bezugsgroessen_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_LoadData = False

        cmdSave.Enabled = False

        LoadStrukturdgBezugDaten()
        LoadBooleanComboBox()
        LoadBereichComboBox()

        LoadBooleanComboBox()
        ' The range covers the current calendar year: the string "<year>.01.01" through
        ' "<year>.12.31" is parsed by CDate. These assignments fire ValueChanged, which does
        ' nothing while m_LoadData is False.
        dtpMatrixVon.Value = CDate(System.DateTime.Now.Year.ToString & ".01.01")
        dtpMatrixBis.Value = CDate(System.DateTime.Now.Year.ToString & ".12.31")
        tbEingabewert.Enabled = False
        tbAnmerkung.Enabled = False
        btnAddBezugEingabe.Enabled = False
        dtpGueltigVon.Enabled = False
        chkEingabewert.Visible = False
        m_DicAddedValues = New Dictionary(Of String, String)
        m_DicAddedAnmerkungen = New Dictionary(Of String, String)

        m_LoadData = True

        LoadBezugsgroessenByBereich()
    End Sub

    ''' <summary>
    ''' Builds the grid columns by hand (auto-generation is off) together with matching
    ''' m_dtMatrixTable columns. It then loads the assignments of the date range, adds one row per
    ''' LiegID/ObjID pair from GetAlleLiegenschaften, fills each reference cell from its
    ''' assignments, keeps rows according to the boolean filter, binds DefaultView and styles the
    ''' reference headers.
    ''' </summary>
    Private Sub LoadBezugsgroessenByBereich()
        If m_LoadData = False Then
            Return
        End If

        Dim dtBezugsgroessen As DataTable = BezugDBLayer.GetAllBezugsgroessenByBereich(m_ds, m_SelectedBereichID)

        If m_dtMatrixTable IsNot Nothing Then
            m_dtMatrixTable.Clear()
        End If

        m_dtMatrixTable = New DataTable
        dgMatrix.Columns.Clear()

        If dtBezugsgroessen IsNot Nothing Then
            dgMatrix.AutoGenerateColumns = False
            dgMatrix.AllowUserToAddRows = False
            ' Seven fixed grid columns come first: SelectReport, LiegID, Wirtschaftskoerper,
            ' ObjID, Objektbezeichnung, Eigentuemer and Objekttyp. This is why the click and
            ' formatting handlers treat column index 7 and above as reference columns.
            AddCheckboxColumnToDG(dgMatrix, "colSelectReport", "", "SelectReport", 50, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            m_dtMatrixTable.Columns.Add("SelectReport")

            AddTextboxColumnToDG(dgMatrix, "colLiegID", "LiegID", "LiegID", 100, 250, DataGridViewAutoSizeColumnsMode.AllCells, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            m_dtMatrixTable.Columns.Add("LiegID")

            AddTextboxColumnToDG(dgMatrix, "colWirtschaftskoerper", "Wirtschaftskoerper", "Wirtschaftskoerper", 100, 300, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            m_dtMatrixTable.Columns.Add("Wirtschaftskoerper")

            AddTextboxColumnToDG(dgMatrix, "colObjID", "ObjID", "ObjID", 100, 250, DataGridViewAutoSizeColumnsMode.AllCells, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            m_dtMatrixTable.Columns.Add("ObjID")

            AddTextboxColumnToDG(dgMatrix, "colObjektbezeichnung", "Objektbezeichnung", "Objektbezeichnung", 100, 300, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            m_dtMatrixTable.Columns.Add("Objektbezeichnung")

            AddTextboxColumnToDG(dgMatrix, "colEigentuemer", "Eigentümer", "Eigentuemer", 100, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            m_dtMatrixTable.Columns.Add("Eigentuemer")

            AddTextboxColumnToDG(dgMatrix, "colObjekttyp", "Objekttyp", "Objekttyp", 100, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            m_dtMatrixTable.Columns.Add("Objekttyp")

            ' Table-only column; no grid column is bound to it, so it does not shift the grid
            ' column indices.
            m_dtMatrixTable.Columns.Add("CheckboxState")

            For Each drBezugsgroessen As DataRow In dtBezugsgroessen.Rows
                ' For AutoID 12 this gives grid column "colBEZG_12", data column "BEZG_12" and
                ' tooltip column "TOOLTIP_12". Types other than text and boolean get only the
                ' TOOLTIP column.
                Dim strColumnName As String = "BEZG_" & drBezugsgroessen("AutoID").ToString
                If drBezugsgroessen("Typ").ToString.ToLower = "text" Then
                    AddTextboxColumnToDG(dgMatrix, "col" & strColumnName, drBezugsgroessen("Bezugsgroesse").ToString, strColumnName, 250, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
                    m_dtMatrixTable.Columns.Add(strColumnName)
                ElseIf drBezugsgroessen("Typ").ToString.ToLower = "boolean" Then
                    AddCheckboxColumnToDG(dgMatrix, "col" & strColumnName, drBezugsgroessen("Bezugsgroesse").ToString, strColumnName, 100, DataGridViewAutoSizeColumnsMode.None, True, True, True)
                    ' Typed Boolean so the checkbox column binds to real Boolean values; the
                    ' string "false" assigned further down is converted by the column.
                    m_dtMatrixTable.Columns.Add(strColumnName, GetType(Boolean))
                End If
                m_dtMatrixTable.Columns.Add("TOOLTIP_" & drBezugsgroessen("AutoID").ToString)
            Next
        End If
        'Bezugsgroessenzuweisungen laden
        LoadBezugsgroessenZuweisungen()

        ' The pair list depends on the assignment table and the filter settings, and it needs a
        ' selected row in cbBooleanColumns (at least the -1 row LoadBooleanComboBox inserts).
        Dim dtLiegenschaften As DataTable = BezugDBLayer.GetAlleLiegenschaften(m_ds, m_dtBezugsgroessenZuweisung, chkBooleanFilter.Checked, cbBooleanColumns.SelectedItem("Autoid").ToString)
        For Each drLiegenschaft As DataRow In dtLiegenschaften.Rows
            Dim drNewRow As DataRow
            drNewRow = m_dtMatrixTable.NewRow
            drNewRow("LiegID") = drLiegenschaft("LIEGID")
            drNewRow("OBJID") = drLiegenschaft("OBJID")
            drNewRow("Wirtschaftskoerper") = drLiegenschaft("Wirtschaftskoerper").ToString
            drNewRow("Objektbezeichnung") = drLiegenschaft("Objektbezeichnung").ToString
            drNewRow("Eigentuemer") = drLiegenschaft("Eigentuemer").ToString
            drNewRow("Objekttyp") = drLiegenschaft("Objekttyp").ToString
            Dim boolHasValues As Boolean = False
            ' Each reference cell is filled by count of matching assignments. With none, text
            ' shows "" and boolean shows false with tooltip "Empty". With one, the cell shows its
            ' ShowValue. With two or more, all are listed in the tooltip and the cell shows the
            ' single distinct Eingabewert, or a marker when values differ.
            If m_dtBezugsgroessenZuweisung IsNot Nothing Then
                'jede Bezugsgroesse durchlaufen
                For Each drBezugsgroessen As DataRow In dtBezugsgroessen.Rows
                    Dim intBezugID As Integer = CType(drBezugsgroessen("Autoid"), Integer)
                    ' For example, LiegID "A1", ObjID "000" and reference 12 give the filter
                    ' "LIEGID = 'A1' and OBJID = '000' and BezugsRefID = 12".
                    Dim strSelectZuweisungen = "LIEGID = '" & drLiegenschaft("LIEGID").ToString & "' and OBJID = '" & drLiegenschaft("OBJID").ToString & "' and BezugsRefID = " & CStr(intBezugID)
                    Dim drBezugsgroessenZuweisung() As DataRow = m_dtBezugsgroessenZuweisung.Select(strSelectZuweisungen)
                    If drBezugsgroessenZuweisung.Count > 0 Then
                        boolHasValues = True
                        'Wert eintragen, es muss richtiger Bereich lt. Datum dabei sein
                        If drBezugsgroessenZuweisung.Count >= 2 Then
                            Dim strToolTip As String = ""
                            ' Collects distinct Eingabewert strings. Values "5", "5", "7" leave
                            ' ["5", "7"], count 2, so text shows "**VARIIERT**" and boolean gets
                            ' DBNull; "5", "5" leave ["5"] and the cell shows "5".
                            Dim dicBezglisteWerte As New Dictionary(Of String, List(Of String))

                            For Each drZuweisung As DataRow In drBezugsgroessenZuweisung
                                ' One tooltip line per assignment with value, start and end;
                                ' CellFormatting shows it only on varying (marker or DBNull)
                                ' cells.
                                strToolTip &= "Wert: " & drZuweisung("Eingabewert").ToString & " // " & "DatumVon: " & drZuweisung("DateFrom").ToString & " // " & "DatumBis: " & drZuweisung("DateTo").ToString & vbCrLf

                                If Not dicBezglisteWerte.ContainsKey(intBezugID) Then
                                    dicBezglisteWerte.Add(intBezugID, New List(Of String))
                                    dicBezglisteWerte(intBezugID).Add(drZuweisung("Eingabewert").ToString)
                                Else
                                    If Not dicBezglisteWerte(intBezugID).Contains(drZuweisung("Eingabewert").ToString) Then
                                        dicBezglisteWerte(intBezugID).Add(drZuweisung("Eingabewert").ToString)
                                    End If
                                End If
                            Next

                            drNewRow.Item("TOOLTIP_" & intBezugID) = strToolTip
                            If dicBezglisteWerte(intBezugID).Count > 1 Then
                                If drBezugsgroessen("Typ").ToString.ToLower = "text" Then
                                    drNewRow.Item("BEZG_" & intBezugID) = "**VARIIERT**"
                                ElseIf drBezugsgroessen("Typ").ToString.ToLower = "boolean" Then
                                    drNewRow.Item("BEZG_" & intBezugID) = DBNull.Value
                                End If

                            Else
                                If drBezugsgroessen("Typ").ToString.ToLower = "text" Then
                                    drNewRow.Item("BEZG_" & intBezugID) = dicBezglisteWerte(intBezugID).Item(0)
                                ElseIf drBezugsgroessen("Typ").ToString.ToLower = "boolean" Then
                                    drNewRow.Item("BEZG_" & intBezugID) = dicBezglisteWerte(intBezugID).Item(0)
                                End If
                            End If
                        Else
                            ' A single assignment shows its ShowValue column rather than
                            ' Eingabewert, in the value column that only text and boolean have.
                            If m_dtMatrixTable.Columns.Contains("BEZG_" & intBezugID) Then
                                drNewRow.Item("BEZG_" & intBezugID) = drBezugsgroessenZuweisung(0).Item("ShowValue")
                            End If
                        End If
                    Else
                        ' A boolean cell without assignments is marked by the tooltip "Empty",
                        ' which CellFormatting paints grey. Other types get no value here.
                        If drBezugsgroessen("Typ").ToString.ToLower = "text" Then
                            drNewRow.Item("BEZG_" & intBezugID) = ""
                        ElseIf drBezugsgroessen("Typ").ToString.ToLower = "boolean" Then
                            drNewRow.Item("BEZG_" & intBezugID) = "false"
                            drNewRow.Item("TOOLTIP_" & intBezugID) = "Empty"
                        End If

                    End If
                Next
            End If
            ' With the filter off, every row is kept. With it on, "only values" keeps rows having
            ' at least one assignment, "only without values" keeps rows having none, and with
            ' neither radio checked no row is added.
            If chkBooleanFilter.Checked AndAlso rbOnlyValues.Checked AndAlso boolHasValues Then
                m_dtMatrixTable.Rows.Add(drNewRow)
            ElseIf chkBooleanFilter.Checked AndAlso rbOnlyWithoutValues.Checked AndAlso boolHasValues = False Then
                m_dtMatrixTable.Rows.Add(drNewRow)
            ElseIf chkBooleanFilter.Checked = False Then
                m_dtMatrixTable.Rows.Add(drNewRow)
            End If

        Next
        ' Marks the freshly built rows as unchanged.
        m_dtMatrixTable.AcceptChanges()
        ' Bound through DefaultView because CellFormatting casts DataSource to DataView.
        dgMatrix.DataSource = m_dtMatrixTable.DefaultView
        ' Removing "colBEZG_" from the grid column name gives the AutoID used to find the
        ' reference row. ColorCode, when set, is read as an ARGB integer for the header
        ' background; the header tooltip is Bereich and Anmerkung on two lines.
        For Each Spalte As DataGridViewColumn In dgMatrix.Columns
            If Spalte.Name.Contains("BEZG_") Then
                Dim strBezugsID As String = Spalte.Name.Replace("colBEZG_", "")
                Dim drBezugsgroesse() As DataRow = dtBezugsgroessen.Select("Autoid = " & strBezugsID)
                If drBezugsgroesse(0).Item("ColorCode").ToString <> "" Then
                    Spalte.HeaderCell.Style.BackColor = Color.FromArgb(CType(drBezugsgroesse(0).Item("ColorCode"), Integer))

                End If
                Spalte.HeaderCell.ToolTipText = drBezugsgroesse(0).Item("Bereich").ToString & vbCrLf & drBezugsgroesse(0).Item("Anmerkung").ToString
            End If
        Next

    End Sub

    ''' <summary>
    ''' Prepends "Alle Bereiche" with ID -1. Binding the combo can fire SelectedValueChanged, which
    ''' reloads the boolean combo and the matrix for the selected area.
    ''' </summary>
    Private Sub LoadBereichComboBox()
        Dim dtBereiche As DataTable = BezugDBLayer.GetAllBezugsgroessenBereiche(m_ds)
        Dim drNew As DataRow = dtBereiche.NewRow
        drNew.Item("Bereich") = "Alle Bereiche"
        drNew.Item("ID") = "-1"
        dtBereiche.Rows.InsertAt(drNew, 0)
        If dtBereiche IsNot Nothing Then
            If dtBereiche.Rows.Count > 0 Then
                cmbBereich.DataSource = dtBereiche
                cmbBereich.DisplayMember = "Bereich"
                cmbBereich.ValueMember = "ID"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgBezugDaten's columns and unbinds its data, so it must run before
    ''' LoadBezugEingabeDaten. The Eingabe column is a checkbox or a textbox depending on the flags;
    ''' with both False (before any value click) it is left out. Date, remark and delete columns
    ''' follow.
    ''' </summary>
    Private Sub LoadStrukturdgBezugDaten()
        If dgBezugDaten IsNot Nothing Then
            dgBezugDaten.DataSource = Nothing
            dgBezugDaten.Columns.Clear()
        End If
        dgBezugDaten.AutoGenerateColumns = False
        dgBezugDaten.AllowUserToAddRows = False
        dgBezugDaten.AllowUserToOrderColumns = False
        dgBezugDaten.AllowUserToAddRows = False
        If m_IsCheckBoxCell Then
            AddCheckboxColumnToDG(dgBezugDaten, "colEingabe", "Eingabe", "Eingabewert", 100, DataGridViewAutoSizeColumnsMode.None, False, True, False)
        ElseIf m_IsTextBoxCell Then
            AddTextboxColumnToDG(dgBezugDaten, "colEingabe", "Eingabe", "Eingabewert", 100, 250, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        End If

        AddDatumColumnToDG(dgBezugDaten, "ColFrom", "Datum von", "DateFrom", 100, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft)
        AddDatumColumnToDG(dgBezugDaten, "ColTo", "Datum bis", "DateTo", 100, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft)
        AddTextboxColumnToDG(dgBezugDaten, "colAnmerkung", "Anmerkung", "Anmerkung", 100, 250, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        AddDeleteColumnToDG(dgBezugDaten)

    End Sub

    ''' <summary>
    ''' Answering No to "discard the changes?" saves them; Yes drops them only by disabling cmdSave.
    ''' After the EditBereich dialog closes, areas and matrix are reloaded.
    ''' </summary>
    Private Sub cmnuEditBereich_Click(sender As Object, e As EventArgs) Handles cmnuEditBereich.Click
        If cmdSave.Enabled Then
            If MsgBox("Möchten Sie die Änderungen verwerfen?", vbYesNo + vbInformation) = vbNo Then
                Speichern()
            End If
        End If
        cmdSave.Enabled = False

        Dim frm As New EditBereich(m_ds)
        Dim dlgresult As DialogResult = frm.ShowDialog()
        ' Any result other than DialogResult.None reloads the areas and the matrix.
        If dlgresult <> DialogResult.None Then
            LoadBereichComboBox()
            LoadBezugsgroessenByBereich()
        End If
    End Sub

    Private Sub cmdVerwaltung_Click(sender As Object, e As EventArgs) Handles btnVerwaltung.Click
        cmsVerwaltung.Show(CType(sender, Control), 10, 10)
    End Sub

    ''' <summary>
    ''' Same save-or-discard prompt as for editing areas, then the EditBezugsgroessen dialog; any
    ''' result other than None reloads areas and matrix.
    ''' </summary>
    Private Sub cmnuBezugsgroessenBearbeiten_Click(sender As Object, e As EventArgs) Handles cmnuBezugsgroessenBearbeiten.Click
        If cmdSave.Enabled Then
            If MsgBox("Möchten Sie die Änderungen verwerfen?", vbYesNo + vbInformation) = vbNo Then
                Speichern()
            End If
        End If
        cmdSave.Enabled = False

        Dim frm As New EditBezugsgroessen(m_ds)
        Dim dlgresult As DialogResult = frm.ShowDialog()
        If dlgresult <> DialogResult.None Then
            LoadBereichComboBox()
            LoadBezugsgroessenByBereich()
        End If
    End Sub

    ''' <summary>
    ''' After the save-or-discard prompt, the new area ID is taken from the selected row. The
    ''' boolean combo is reloaded for that area before the matrix, since the matrix load reads it,
    ''' and then the report functions. Errors are reported through LogHandler.
    ''' </summary>
    Private Sub cmbBereich_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbBereich.SelectedValueChanged
        Try
            If cmdSave.Enabled Then
                If MsgBox("Möchten Sie die Änderungen verwerfen?", vbYesNo + vbInformation) = vbNo Then
                    Speichern()
                End If
            End If
            cmdSave.Enabled = False
            m_SelectedBereichID = CInt(cmbBereich.SelectedItem("ID"))
            LoadBooleanComboBox()
            LoadBezugsgroessenByBereich()
            LoadFunktionen()
        Catch ex As Exception
            LogHandler.ShowError(GetType(FBezugsgroessenAnzeige), "Fehler beim Laden der Bezugsgrößen zum selektierten Bereich " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The rebuild replaces the grid's rows and columns, so the stored row and column indices make
    ''' the edited cell current again.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Speichern()

        LoadBezugsgroessenByBereich()
        dgMatrix.CurrentCell = dgMatrix.Rows(m_SelectedRowIndex).Cells(m_SelectedColumnIndex)
    End Sub
    ''' <summary>
    ''' Replaces the assignment table with the assignments for the area and the picker range,
    ''' passing the boolean filter flag and the chosen boolean column id.
    ''' </summary>
    Private Sub LoadBezugsgroessenZuweisungen()
        If m_dtBezugsgroessenZuweisung IsNot Nothing Then
            m_dtBezugsgroessenZuweisung.Clear()
        End If
        m_dtBezugsgroessenZuweisung = BezugDBLayer.GetBezugsgroessenZuweisungenbyBereichAndGueltigkeit(m_ds, m_SelectedBereichID, dtpMatrixVon.Value, dtpMatrixBis.Value, chkBooleanFilter.Checked, cbBooleanColumns.SelectedItem("Autoid").ToString)
    End Sub

    Private Sub dgMatrix_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgMatrix.CellContentClick
        Try
            If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then
                Dim spalte As DataGridViewColumn = dgMatrix.Columns(e.ColumnIndex)
                Dim zeile As DataGridViewRow = dgMatrix.Rows(e.RowIndex)
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen" & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Moving to another cell while edits are pending asks whether to save. Yes (for writers)
    ''' saves, rebuilds and flags the save; otherwise cmdSave is just disabled. A value column cell
    ''' (index 7 or more) that is new or was just saved becomes the selection and fills the input
    ''' panel. Any other click clears the selection and the detail grid.
    ''' </summary>
    Private Sub dgMatrix_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgMatrix.CellClick
        Try
            Dim blnChangesSaved As Boolean = False
            ' Both indices start at 0, so the first click on cell 0/0 does not count as a change.
            If e.RowIndex <> m_SelectedRowIndex OrElse e.ColumnIndex <> m_SelectedColumnIndex Then
                If cmdSave.Enabled Then
                    If m_SecPolicy.AllowWrite Then
                        If MsgBox("Wollen Sie die Änderungen speichern?", vbYesNo + vbInformation) = vbYes Then
                            Speichern()

                            LoadBezugsgroessenByBereich()
                            ' The rebuild moves the current cell; the clicked cell is made current
                            ' again, as the input kind below is read from it.
                            If e.RowIndex >= 0 Then
                                dgMatrix.CurrentCell = dgMatrix.Rows(e.RowIndex).Cells(e.ColumnIndex)
                            End If
                            blnChangesSaved = True
                        End If
                    End If
                    cmdSave.Enabled = False
                End If
            End If


            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 7 Then
                ' A repeated click on the same cell keeps the panel as it is, unless a save has
                ' just rebuilt the grid.
                If e.RowIndex <> m_SelectedRowIndex OrElse e.ColumnIndex <> m_SelectedColumnIndex OrElse blnChangesSaved Then
                    Dim drv As DataRowView

                    drv = CType(dgMatrix.Rows(e.RowIndex).DataBoundItem, DataRowView)


                    Dim spalte As DataGridViewColumn = dgMatrix.Columns(e.ColumnIndex)

                    ' "BEZG_12" gives "12"; LiegID and ObjID come from the bound row, not from
                    ' grid cells.
                    m_MatrixSelectedCellBezugID = spalte.DataPropertyName.Replace("BEZG_", "")
                    m_MatrixSelectedCellLiegID = drv.Item("liegid").ToString
                    m_MatrixSelectedCellObjID = drv.Item("objid").ToString

                    m_SelectedRowIndex = e.RowIndex
                    m_SelectedColumnIndex = e.ColumnIndex

                    If m_SecPolicy.AllowWrite Then
                        tbEingabewert.Enabled = True
                        chkEingabewert.Enabled = True
                        tbAnmerkung.Enabled = True
                        btnAddBezugEingabe.Enabled = True
                        dtpGueltigVon.Enabled = True

                    End If

                    ' The input kind is read from the cell type's name; this needs CurrentCell to
                    ' be the clicked cell.
                    If dgMatrix.CurrentCell.ToString.Contains("DataGridViewCheckBoxCell") Then
                        chkEingabewert.Visible = True
                        tbEingabewert.Visible = False
                        m_IsCheckBoxCell = True
                        m_IsTextBoxCell = False
                        ' Prefill comes from the last value added for this reference column, in
                        ' any row.
                        If m_DicAddedValues.ContainsKey(m_MatrixSelectedCellBezugID) Then
                            chkEingabewert.Checked = CType(m_DicAddedValues(m_MatrixSelectedCellBezugID), Boolean)
                        Else
                            chkEingabewert.Checked = False
                        End If
                    Else
                        m_IsCheckBoxCell = False
                        m_IsTextBoxCell = True
                        chkEingabewert.Visible = False
                        tbEingabewert.Visible = True
                        If m_DicAddedValues.ContainsKey(m_MatrixSelectedCellBezugID) Then
                            tbEingabewert.Text = m_DicAddedValues(m_MatrixSelectedCellBezugID)
                        Else
                            tbEingabewert.Text = ""
                        End If
                    End If

                    If m_DicAddedAnmerkungen.ContainsKey(m_MatrixSelectedCellBezugID) Then
                        tbAnmerkung.Text = m_DicAddedAnmerkungen(m_MatrixSelectedCellBezugID)
                    Else
                        tbAnmerkung.Text = ""
                    End If
                    ' Structure first, because it clears the data binding and picks the Eingabe
                    ' column type from the flags just set.
                    LoadStrukturdgBezugDaten()
                    LoadBezugEingabeDaten()
                End If
            Else
                chkEingabewert.Enabled = False
                tbEingabewert.Enabled = False
                tbAnmerkung.Enabled = False
                btnAddBezugEingabe.Enabled = False
                dtpGueltigVon.Enabled = False
                m_MatrixSelectedCellBezugID = ""
                m_MatrixSelectedCellLiegID = ""
                m_MatrixSelectedCellObjID = ""
                LoadStrukturdgBezugDaten()
                m_SelectedRowIndex = e.RowIndex
                m_SelectedColumnIndex = e.ColumnIndex


            End If
        Catch ex As Exception
            MsgBox("Fehler beim Öffnen" & ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Loads the assignments of the selected LiegID, ObjID and reference. AcceptChanges leaves them
    ''' unchanged, so only edits made later in the grid count as Modified for Speichern.
    ''' </summary>
    Private Sub LoadBezugEingabeDaten()
        Try
            m_dtBezugEingabe = BezugDBLayer.GetBezugsgroessenZuweisungenByBezugID(m_ds, m_MatrixSelectedCellBezugID.Replace("BEZG_", ""), m_MatrixSelectedCellLiegID, m_MatrixSelectedCellObjID)
            m_dtBezugEingabe.AcceptChanges()
            dgBezugDaten.DataSource = m_dtBezugEingabe
        Catch ex As Exception
            LogHandler.ShowError(GetType(DataQualityManagement), "Fehler beim Laden der Bezugsgrößenzuweisungen " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Applies only to reference columns (index 7 or more, bound to "BEZG_*"). It finds the
    ''' TOOLTIP_ value with the same AutoID in the same view row; ToTable keeps view order, so the
    ''' grid row index matches.
    ''' </summary>
    Private Sub dgMatrix_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgMatrix.CellFormatting
        If m_BlockCellFormatting Then
            Return
        End If

        If Not m_BlockCellFormatting AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 7 Then
            If Not m_BlockCellFormatting AndAlso dgMatrix.Columns(e.ColumnIndex).DataPropertyName Like "BEZG_*" Then
                Dim cell As DataGridViewCell = dgMatrix.Rows(e.RowIndex).Cells(e.ColumnIndex)

                Dim toolTip As String = CType(dgMatrix.DataSource, DataView).ToTable.AsEnumerable.ElementAtOrDefault(e.RowIndex).Item(dgMatrix.Columns(e.ColumnIndex).DataPropertyName.Replace("BEZG_", "TOOLTIP_")).ToString

                ' Tooltips appear only on cells whose assignments differ, shown as the marker or
                ' DBNull.
                If dgMatrix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() = "**VARIIERT**" OrElse IsDBNull(dgMatrix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    cell.ToolTipText = toolTip
                Else
                    cell.ToolTipText = ""
                End If

                ' Grey marks a boolean with no assignment in range (tooltip "Empty"); a boolean
                ' whose stored assignment is False stays white.
                If dgMatrix.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() = "False" AndAlso toolTip = "Empty" Then
                    cell.Style.BackColor = Color.FromArgb(237, 237, 237)
                Else
                    cell.Style.BackColor = Color.White
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the previous active assignment, inserts the new one from whichever input is visible,
    ''' and records value and remark for prefill under the reference id. Then it rebuilds the matrix
    ''' and makes the selected cell current again. A text value must be non-empty, while a checkbox
    ''' stores "True" or "False". An empty BezugID makes CInt throw, and the error is logged.
    ''' </summary>
    Private Sub btnAddBezugEingabe_Click(sender As Object, e As EventArgs) Handles btnAddBezugEingabe.Click

        Try
            Dim strBezugValue As String = ""
            'Eingabedatum umsetzten eine tagsüber
            Dim dtLastBezugEingabe As DataTable = BezugDBLayer.GetLastActiveBezugEingabe(m_ds, m_MatrixSelectedCellLiegID, m_MatrixSelectedCellObjID, CInt(m_MatrixSelectedCellBezugID))
            If dtLastBezugEingabe IsNot Nothing Then
                ' Only the first returned row is closed. A checkbox input always passes this test,
                ' because the text box is hidden.
                If dtLastBezugEingabe.Rows.Count > 0 AndAlso Not (tbEingabewert.Visible AndAlso tbEingabewert.Text = "") Then
                    Dim drLastBezugEingabe As DataRow = dtLastBezugEingabe.AsEnumerable()(0)
                    ' Closes the last active assignment on the day before the new one starts, so
                    ' the two periods do not overlap. Example: a new valid-from of day 10 makes
                    ' the previous assignment end on day 9. A refused empty text value closes
                    ' nothing.
                    drLastBezugEingabe("DateTo") = dtpGueltigVon.Value.AddDays(-1)
                    BezugDBLayer.UpdateBezugsgroessenZuweisungen(m_ds, drLastBezugEingabe)
                End If
            End If

            If tbEingabewert.Visible Then
                If tbEingabewert.Text <> "" AndAlso m_MatrixSelectedCellLiegID <> "" AndAlso m_MatrixSelectedCellBezugID <> "" Then
                    BezugDBLayer.InsertBezugsgroessenZuweisungen(m_ds, m_MatrixSelectedCellLiegID, m_MatrixSelectedCellObjID, m_MatrixSelectedCellBezugID, tbEingabewert.Text, tbAnmerkung.Text, dtpGueltigVon.Value)
                    LoadBezugEingabeDaten()
                    strBezugValue = tbEingabewert.Text
                Else
                    MsgBox("Eingabewert kann bei der Zuweisung nicht leer sein!", MsgBoxStyle.Information)

                End If
            ElseIf chkEingabewert.Visible Then
                If m_MatrixSelectedCellLiegID <> "" AndAlso m_MatrixSelectedCellBezugID <> "" Then
                    BezugDBLayer.InsertBezugsgroessenZuweisungen(m_ds, m_MatrixSelectedCellLiegID, m_MatrixSelectedCellObjID, m_MatrixSelectedCellBezugID, chkEingabewert.Checked.ToString, tbAnmerkung.Text, dtpGueltigVon.Value)
                    LoadBezugEingabeDaten()
                    strBezugValue = chkEingabewert.Checked.ToString
                Else
                    MsgBox("Eingabewert kann bei der Zuweisung nicht leer sein!", MsgBoxStyle.Information)

                End If
            End If
            ' Recorded under the reference id, so the next click on this column in any row shows
            ' these as prefill.
            If Not m_DicAddedValues.ContainsKey(m_MatrixSelectedCellBezugID) Then
                m_DicAddedValues.Add(m_MatrixSelectedCellBezugID, strBezugValue)
            Else
                m_DicAddedValues(m_MatrixSelectedCellBezugID) = strBezugValue
            End If
            If Not m_DicAddedAnmerkungen.ContainsKey(m_MatrixSelectedCellBezugID) Then
                m_DicAddedAnmerkungen.Add(m_MatrixSelectedCellBezugID, tbAnmerkung.Text)
            Else
                m_DicAddedAnmerkungen(m_MatrixSelectedCellBezugID) = tbAnmerkung.Text
            End If
            LoadBezugsgroessenByBereich()
            dgMatrix.CurrentCell = dgMatrix.Rows(m_SelectedRowIndex).Cells(m_SelectedColumnIndex)
        Catch ex As Exception
            LogHandler.ShowError(GetType(DataQualityManagement), "Fehler bei der Bezugsgrößenzuweisung " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' For writers, any edit in the detail grid enables cmdSave, which the handlers that switch
    ''' cells, areas or dialogs read as the unsaved-changes marker.
    ''' </summary>
    Private Sub dgBezugDaten_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgBezugDaten.CellValueChanged
        If m_SecPolicy.AllowWrite Then
            cmdSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes each Modified row with UpdateBezugsgroessenZuweisungen; added and deleted assignments
    ''' go to the database directly elsewhere, so they never reach this loop. For checkbox cells an
    ''' empty Eingabewert is stored as "False". On an exception the error is logged and cmdSave
    ''' stays enabled.
    ''' </summary>
    Private Sub Speichern()
        Try

            ' The grid's pending row edit is ended first, so an edited row counts as Modified.
            dgBezugDaten.BindingContext(m_dtBezugEingabe).EndCurrentEdit()
            For Each drBezugEingabe As DataRow In m_dtBezugEingabe.Rows
                If drBezugEingabe.RowState = DataRowState.Modified Then
                    If m_IsCheckBoxCell Then
                        If drBezugEingabe("Eingabewert").ToString = "" Then
                            drBezugEingabe("Eingabewert") = "False"
                        End If
                    End If
                    BezugDBLayer.UpdateBezugsgroessenZuweisungen(m_ds, drBezugEingabe)

                End If
            Next
            ' Shown after the loop, whether or not any row was Modified.
            MsgBox("Änderungen wurden erfolgreich gespeichert!", MsgBoxStyle.Information)

            cmdSave.Enabled = False
        Catch ex As Exception
            LogHandler.ShowError(GetType(FBezugsgroessenAnzeige), "Fehler beim Speichern " & ex.Message, ex)

        End Try
    End Sub

    Private Sub dtpMatrixVon_ValueChanged(sender As Object, e As EventArgs) Handles dtpMatrixVon.ValueChanged
        LoadBezugsgroessenByBereich()
        ' m_SelectedColumnIndex is 0 until a cell has been clicked. The selection is restored only
        ' once a column after the first has been chosen, and only while that cell, not a header,
        ' is still in the rebuilt grid.
        If m_SelectedColumnIndex > 0 AndAlso m_SelectedRowIndex >= 0 AndAlso m_SelectedRowIndex < dgMatrix.RowCount AndAlso m_SelectedColumnIndex < dgMatrix.ColumnCount Then
            dgMatrix.CurrentCell = dgMatrix.Rows(m_SelectedRowIndex).Cells(m_SelectedColumnIndex)
        End If

    End Sub
    ''' <summary>
    ''' Same rebuild and guarded cell restore as for the start date.
    ''' </summary>
    Private Sub dtpMatrixBis_ValueChanged(sender As Object, e As EventArgs) Handles dtpMatrixBis.ValueChanged
        LoadBezugsgroessenByBereich()
        If m_SelectedColumnIndex > 0 AndAlso m_SelectedRowIndex >= 0 AndAlso m_SelectedRowIndex < dgMatrix.RowCount AndAlso m_SelectedColumnIndex < dgMatrix.ColumnCount Then
            dgMatrix.CurrentCell = dgMatrix.Rows(m_SelectedRowIndex).Cells(m_SelectedColumnIndex)
        End If
    End Sub

    Private Sub btnPrevYear_Click(sender As Object, e As EventArgs) Handles btnPrevYear.Click
        ' Shifts by a calendar year, so a range of a whole year stays one across 29 February. Each
        ' assignment fires ValueChanged, so the matrix is rebuilt twice.
        dtpMatrixVon.Value = dtpMatrixVon.Value.AddYears(-1)
        dtpMatrixBis.Value = dtpMatrixBis.Value.AddYears(-1)
    End Sub

    ''' <summary>
    ''' Moves the range one calendar year forward; as with the previous-year button, each assignment
    ''' triggers its own rebuild.
    ''' </summary>
    Private Sub btnNextYear_Click(sender As Object, e As EventArgs) Handles btnNextYear.Click
        dtpMatrixVon.Value = dtpMatrixVon.Value.AddYears(1)
        dtpMatrixBis.Value = dtpMatrixBis.Value.AddYears(1)
    End Sub

    ''' <summary>
    ''' Resets to the current calendar year; each changed picker triggers a rebuild.
    ''' </summary>
    Private Sub btnCurrentYear_Click(sender As Object, e As EventArgs) Handles btnCurrentYear.Click
        dtpMatrixVon.Value = CDate(System.DateTime.Now.Year.ToString & ".01.01")
        dtpMatrixBis.Value = CDate(System.DateTime.Now.Year.ToString & ".12.31")
    End Sub

    ''' <summary>
    ''' Clicks on the delete column remove the assignment in the database at once, without cmdSave.
    ''' The Autoid is read from m_dtBezugEingabe at the clicked row index. Afterwards the matrix and
    ''' the detail rows are reloaded and the selected cell is made current again.
    ''' </summary>
    Private Sub dgBezugDaten_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgBezugDaten.CellContentClick
        Try
            If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then
                Dim spalte As DataGridViewColumn = dgBezugDaten.Columns(e.ColumnIndex)
                If spalte.Name.ToLower = "coldelete" Then
                    Dim result As MsgBoxResult = MsgBox("Wollen Sie die Zuweisung wirklich löschen? ", vbYesNo + vbQuestion)
                    If result = vbYes Then
                        Dim intAutoID As Integer = CInt(m_dtBezugEingabe.AsEnumerable.ElementAtOrDefault(e.RowIndex)("Autoid"))
                        BezugDBLayer.DeleteBezugsgroesseZuweisung(m_ds, intAutoID)
                        LoadBezugsgroessenByBereich()
                        LoadBezugEingabeDaten()
                        dgMatrix.CurrentCell = dgMatrix.Rows(m_SelectedRowIndex).Cells(m_SelectedColumnIndex)
                    End If
                End If

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(FBezugsgroessenAnzeige), "Fehler bei den Bezugsdaten " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the keyword editor for t_doc_schlagwort. It lists only non-system keywords with
    ''' Unterscheidung 'Bezugsgroesse' and sets that Unterscheidung on each insert. These keywords
    ''' are what LoadFunktionen offers in the report function combo.
    ''' </summary>
    Private Sub cmnuSchlagwoerterDefinieren_Click(sender As Object, e As EventArgs) Handles cmnuSchlagwoerterDefinieren.Click
        Try
            Dim Spalten As New dtSpalten
            Spalten.AddNeueSpalte("colSchlagwort", "Schlagwort", "schlagwort", 100,
                               DataGridViewAutoSizeColumnMode.Fill)
            Dim frm As New FEintragAdd(m_ds, "Dokumentenschlagwörter bearbeiten", "Schlagwörter",
                                       "t_doc_schlagwort", "schlagwort", "autoid", Spalten)
            frm.WhereBedingungSQL = "where Unterscheidung='Bezugsgroesse' and (Systemschlagwort = 0 or systemschlagwort is null)"

            Dim dicStatementInfos As New Dictionary(Of String, String)
            dicStatementInfos.Add("Unterscheidung", "Bezugsgroesse")
            frm.ZusatzFuerInsertStatements = dicStatementInfos

            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog()
        Catch ex As Exception
            LogHandler.ShowError(GetType(FBezugsgroessenAnzeige), "Fehler beim Öffnen der Schlagwörter " & ex.Message, ex)
        End Try
    End Sub

    Private Sub chkBooleanFilter_CheckedChanged(sender As Object, e As EventArgs) Handles chkBooleanFilter.CheckedChanged
        Try
            SetFilter()
        Catch ex As Exception
            LogHandler.ShowError(GetType(FBezugsgroessenAnzeige), "Fehler beim Setzen des Filters " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Prepends "Alle BooleanSpalten" with Autoid -1 to the area's boolean references; the selected
    ''' Autoid is passed to both the assignment and the pair query.
    ''' </summary>
    Private Sub LoadBooleanComboBox()
        Dim dtBooleanColumns As DataTable = BezugDBLayer.GetAllBooleanColumnsByBereich(m_ds, m_SelectedBereichID)
        Dim drNew As DataRow = dtBooleanColumns.NewRow
        drNew.Item("Bezugsgroesse") = "Alle BooleanSpalten"
        drNew.Item("Autoid") = "-1"
        dtBooleanColumns.Rows.InsertAt(drNew, 0)
        If dtBooleanColumns IsNot Nothing Then
            cbBooleanColumns.DataSource = dtBooleanColumns
            cbBooleanColumns.DisplayMember = "Bezugsgroesse"
            cbBooleanColumns.ValueMember = "Autoid"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the matrix with the current filter settings.
    ''' </summary>
    Private Sub btnSetFilter_Click(sender As Object, e As EventArgs)
        SetFilter()

    End Sub

    ''' <summary>
    ''' Skips the rebuild when no data source was found.
    ''' </summary>
    Private Sub SetFilter()
        If m_ds IsNot Nothing Then
            LoadBezugsgroessenByBereich()
        End If

    End Sub

    ''' <summary>
    ''' A change of the boolean column rebuilds only while the filter is on.
    ''' </summary>
    Private Sub cbBooleanColumns_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbBooleanColumns.SelectedValueChanged
        If chkBooleanFilter.Checked Then
            SetFilter()
        End If

    End Sub

    ''' <summary>
    ''' A radio pair raises CheckedChanged on both buttons; rebuilding only for the newly checked
    ''' one avoids a second rebuild.
    ''' </summary>
    Private Sub rbOnlyValues_CheckedChanged(sender As Object, e As EventArgs) Handles rbOnlyValues.CheckedChanged
        If rbOnlyValues.Checked Then
            SetFilter()
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the "only values" button, also rebuilding only when it becomes checked.
    ''' </summary>
    Private Sub rbOnlyWithoutValues_CheckedChanged(sender As Object, e As EventArgs) Handles rbOnlyWithoutValues.CheckedChanged
        If rbOnlyWithoutValues.Checked Then
            SetFilter()
        End If

    End Sub

    ''' <summary>
    ''' Builds two lists from the ticked rows of m_dtMatrixTable. Rows with ObjID "000" add their
    ''' LiegID to one list; other rows add "LiegID-ObjID" to the other. These lists and the chosen
    ''' function keyword are passed as report SQL parameters. With no ticked row only a message is
    ''' shown.
    ''' </summary>
    Private Sub cmdReport_Click(sender As Object, e As EventArgs) Handles cmdReport.Click
        Try

            Dim arrySearchPhrases() As String = {
                "000000-000-000"
            }

            Dim ReportPath As String = ""
            Dim WirtschaftskoerperliegID As String = ""
            Dim WirtschaftskoerperobjID As String = ""
            Dim ReportsPath As String = PlugInManager.ReportsPath
            Dim fReport As New FReports(ReportsPath, "BEZUG", arrySearchPhrases, m_ds.Connection, ReportPath, LROOESecurityProvider.CurrentUser.Name, ReportWindowStyle.ComboAusgabe, EnumReportAusgabe.Standard)
            fReport.Filter = FReports.FilterScope.allFields
            Dim boolHasData As Boolean = False

            ' SelectReport is an untyped column, so the filter compares it against the text "True"
            ' that the grid's checkbox writes.
            Dim drowSelected() As DataRow = m_dtMatrixTable.Select("SelectReport = True")

            If drowSelected.Length > 0 Then
                boolHasData = True

                For Each r As DataRow In drowSelected
                    If r.Item("objid") = "000" Then
                        WirtschaftskoerperliegID &= r.Item("liegid").ToString & ","
                    Else
                        WirtschaftskoerperobjID &= r.Item("liegid") & "-" & r.Item("objid") & ","

                    End If
                Next
            End If
            ' Each list is comma-joined and quoted as a whole: rows (A1, 000) and (B2, 003) give
            ' "'A1'" and "'B2-003'"; an empty list becomes "''".
            WirtschaftskoerperliegID = "'" & WirtschaftskoerperliegID.TrimEnd(","c) & "'"
            WirtschaftskoerperobjID = "'" & WirtschaftskoerperobjID.TrimEnd(","c) & "'"

            If boolHasData = True Then
                fReport.SQLParameters.Add("@bezugliegid", WirtschaftskoerperliegID)
                fReport.SQLParameters.Add("@bezugobjid", WirtschaftskoerperobjID)
                fReport.SQLParameters.Add("@FunktionBericht", cbFunktionenBericht.Text)
                AddHandler fReport.UpdateReportDataSetEvent, AddressOf UpdateReportDataset
                fReport.StartPosition = FormStartPosition.CenterScreen
                fReport.Show()
            Else
                MsgBox("Es wurde kein Bezug festgelegt", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(DataQualityManagement), "Fehler beim Öffnen des Berichts " & ex.Message, ex)
        End Try


    End Sub
    ''' <summary>
    ''' For the report "Managementbericht", a copy of the supplied data is handed back unchanged;
    ''' other reports are left alone.
    ''' </summary>
    Private Sub UpdateReportDataset(ByVal sender As Object, ByVal e As UpdateReportDataSetEventArgs)
        Try
            Select Case e.ReportName
                Case "Managementbericht"
                    e.UpdatedData = e.Data.Copy

            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgMatrix_FilterStringChanged(sender As Object, e As EventArgs) Handles dgMatrix.FilterStringChanged

    End Sub

    ''' <summary>
    ''' A right-click opens the matrix menu at the pointer.
    ''' </summary>
    Private Sub dgMatrix_MouseDown(sender As Object, e As MouseEventArgs) Handles dgMatrix.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmsMatrix.Show(dgMatrix, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Ticks SelectReport in every grid row; through the binding this reaches m_dtMatrixTable,
    ''' which cmdReport reads. Rows removed by the filter are not in the grid and stay unticked.
    ''' </summary>
    Private Sub cmnuSelectAll_Click(sender As Object, e As EventArgs) Handles cmnuSelectAll.Click
        Try
            For Each row As DataGridViewRow In dgMatrix.Rows
                row.Cells("colSelectReport").Value = True
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(DataQualityManagement), "Fehler beim Zuweisen " & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Clears SelectReport in every grid row in the same way.
    ''' </summary>
    Private Sub cmnuDeselectAll_Click(sender As Object, e As EventArgs) Handles cmnuDeselectAll.Click
        Try
            For Each row As DataGridViewRow In dgMatrix.Rows
                row.Cells("colSelectReport").Value = False
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(DataQualityManagement), "Fehler beim Zuweisen " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadFunktionen()
        Try
            Dim strsql As String = "select Autoid, Schlagwort from T_DOC_SCHLAGWORT where Unterscheidung = 'Bezugsgroesse'"
            Dim dt As DataTable = m_ds.RunQuery(strsql)

            cbFunktionenBericht.DisplayMember = "Schlagwort"
            cbFunktionenBericht.ValueMember = "AutoID"
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                cbFunktionenBericht.DataSource = dt
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(DataQualityManagement), "Fehler beim Laden der Funktionen zum Bereich " & ex.Message, ex)
        End Try


    End Sub
End Class
