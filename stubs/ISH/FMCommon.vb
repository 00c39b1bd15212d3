' Stand-in for the host library's grid helpers (ISH.BLL.FMCommon): each adds a real column with the
' given name, header, bound property, width, size mode and flags.
Namespace ISH.BLL

    Public Module FMCommon

        Public Sub AddTextboxColumnToDG(dg As DataGridView, name As String, header As String, dataProperty As String, width As Integer, maxInputLength As Integer, autoSizeMode As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, format As String, alignment As DataGridViewContentAlignment, style As DataGridViewCellStyle)
            Dim col As New DataGridViewTextBoxColumn With {.MaxInputLength = maxInputLength}
            AddColumn(dg, col, name, header, dataProperty, width, autoSizeMode, [readOnly], visible, format, alignment)
        End Sub

        Public Sub AddCheckboxColumnToDG(dg As DataGridView, name As String, header As String, dataProperty As String, width As Integer, autoSizeMode As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, threeState As Boolean)
            Dim col As New DataGridViewCheckBoxColumn With {.CellTemplate = New TextBooleanCheckBoxCell, .ThreeState = threeState}
            AddColumn(dg, col, name, header, dataProperty, width, autoSizeMode, [readOnly], visible, "", DataGridViewContentAlignment.MiddleCenter)
        End Sub

        Public Sub AddDatumColumnToDG(dg As DataGridView, name As String, header As String, dataProperty As String, width As Integer, autoSizeMode As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, format As String, alignment As DataGridViewContentAlignment)
            AddColumn(dg, New DataGridViewTextBoxColumn, name, header, dataProperty, width, autoSizeMode, [readOnly], visible, If(format = "", "d", format), alignment)
        End Sub

        ''' <summary>A button column named "colDelete"; the screens delete on its cell click.</summary>
        Public Sub AddDeleteColumnToDG(dg As DataGridView)
            Dim col As New DataGridViewButtonColumn With {.Text = "Löschen", .UseColumnTextForButtonValue = True}
            AddColumn(dg, col, "colDelete", "", "", 70, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleCenter)
        End Sub

        Private Sub AddColumn(dg As DataGridView, col As DataGridViewColumn, name As String, header As String, dataProperty As String, width As Integer, autoSizeMode As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, format As String, alignment As DataGridViewContentAlignment)
            col.Name = name
            col.HeaderText = header
            col.DataPropertyName = dataProperty
            col.Width = width
            col.AutoSizeMode = CType(autoSizeMode, DataGridViewAutoSizeColumnMode)
            col.ReadOnly = [readOnly]
            col.Visible = visible
            col.DefaultCellStyle.Format = format
            col.DefaultCellStyle.Alignment = alignment
            dg.Columns.Add(col)
        End Sub

    End Module

    ''' <summary>
    ''' A check box cell that reads the text values "True" and "False" of a text column as Boolean, as
    ''' .NET's check box cell formats them; Mono's draws only Boolean or CheckState values.
    ''' </summary>
    Public Class TextBooleanCheckBoxCell
        Inherits DataGridViewCheckBoxCell

        Protected Overrides Function GetValue(rowIndex As Integer) As Object
            Dim value As Object = MyBase.GetValue(rowIndex)
            Dim flag As Boolean
            If TypeOf value Is String AndAlso Boolean.TryParse(CStr(value), flag) Then
                Return flag
            End If
            Return value
        End Function

    End Class

    ''' <summary>The host's quantities screen; the plug-in names it only as a log source.</summary>
    Public Class FBezugsgroessenAnzeige
    End Class

End Namespace
