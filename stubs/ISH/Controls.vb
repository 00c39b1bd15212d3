' Stand-in for the host library's shared controls, styles and logging (ISH, ISH.ADGV,
' ISH.ISH_Theming). The grid is a plain DataGridView with the designer's properties; the filter box
' filters the grid's bound view for real.
Namespace ISH

    Public NotInheritable Class LogHandler
        Public Shared Sub ShowError(source As Type, message As String, ex As Exception)
            Console.Error.WriteLine(source.FullName & ": " & message & Environment.NewLine & ex.ToString())
            MessageBox.Show(message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    ''' <summary>Plain stand-in: nothing in its callers says what the host adds to a grid.</summary>
    Public NotInheritable Class DataGridViewServiceProvider
        Public Shared Sub Register(grid As DataGridView)
        End Sub
    End Class

    Public Class ISH_AlternatingRowsDefaultCellStyleDG
        Inherits DataGridViewCellStyle
        Public Property Theme As ISH_Theming.Themes.DefaultTheme
    End Class

    Public Class ISH_ColumnHeadersDefaultCellStyleDG
        Inherits ISH_AlternatingRowsDefaultCellStyleDG
    End Class

    Public Class ISH_RowHeadersDefaultCellStyleDG
        Inherits ISH_AlternatingRowsDefaultCellStyleDG
    End Class

    ''' <summary>
    ''' Narrows the grid's bound view to the rows where a shown column contains the typed text,
    ''' FilterDelay ms after typing and whenever the grid gets a new data source; FilterLabel counts
    ''' the rows shown.
    ''' </summary>
    Public Class DataGridFilterBox
        Inherits TextBox

        Private WithEvents m_Timer As New Timer
        Private WithEvents m_Datagrid As DataGridView
        Public Property FilterLabel As Label
        Public Property FilterDelay As Integer
        Public Property ExcludeColumns As String() = {}
        Public Property FilterPrefix As String
        Public Property FilterPrefixOr As Boolean
        Public Property ManualFilter As String
        Public Property ManualFilterOr As Boolean

        Public Property Datagrid As DataGridView
            Get
                Return m_Datagrid
            End Get
            Set(value As DataGridView)
                m_Datagrid = value
            End Set
        End Property

        Public Property SetFiltertext As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            m_Timer.Stop()
            m_Timer.Interval = Math.Max(1, FilterDelay)
            m_Timer.Start()
        End Sub

        Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Timer.Stop()
            ApplyFilter()
        End Sub

        Private Sub m_Datagrid_DataSourceChanged(sender As Object, e As EventArgs) Handles m_Datagrid.DataSourceChanged
            ApplyFilter()
        End Sub

        Private Sub ApplyFilter()
            Dim view As DataView = TryCast(m_Datagrid?.DataSource, DataView)
            If view Is Nothing Then
                Return
            End If
            Dim pattern As String = "%" & Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]") & "%"
            Dim conditions = From col As DataGridViewColumn In m_Datagrid.Columns
                             Where col.Visible AndAlso view.Table.Columns.Contains(col.DataPropertyName) AndAlso Not ExcludeColumns.Contains(col.Name)
                             Select "Convert([" & col.DataPropertyName & "], 'System.String') LIKE '" & pattern & "'"
            view.RowFilter = If(Text = "" OrElse Not conditions.Any(), "", String.Join(" OR ", conditions))
            If FilterLabel IsNot Nothing Then
                FilterLabel.Text = If(view.Count = 0, "keine Daten gefunden!", view.Count & " Datensätze gefunden")
            End If
        End Sub
    End Class

End Namespace

Namespace ISH.ISH_Theming

    Public NotInheritable Class Theming
        Public Shared Property CurrentTheme As New Themes.DefaultTheme
    End Class

    Namespace Themes
        Public Class DefaultTheme
            Public Property AccentColor As Color = Color.FromArgb(31, 121, 255)
            Public Property AccentColorADGV As Color = Color.FromArgb(31, 121, 255)
        End Class
    End Namespace

End Namespace

Namespace ISH.ADGV

    Public Enum ADGVColumnHeaderCellBehavior
        Sortable = 4
    End Enum

    Public Enum ADGVFilterMenuDateTimeGrouping
        Day = 6
    End Enum

    Public Class AdvancedDataGridView
        Inherits DataGridView
        Public Property DefaultCellBehavior As ADGVColumnHeaderCellBehavior
        Public Property DefaultDateTimeGrouping As ADGVFilterMenuDateTimeGrouping
        Public Property SortDescription As Dictionary(Of String, String)
        Public Property Theme As ISH_Theming.Themes.DefaultTheme
        Public Event FilterStringChanged As EventHandler
    End Class

End Namespace
