' Stand-in for the host's report window (ISH.RKVView.CommonUIControls.Tools), a renderer: it lists
' the module's reports (one SQL file each in <reports folder>\<module>), runs the chosen one with the
' SQL parameters bound, lets the caller update the data and shows it in a grid.
Namespace ISH.RKVView.CommonUIControls.Tools

    Public Enum ReportWindowStyle
        ComboAusgabe
    End Enum

    Public Enum EnumReportAusgabe
        Standard
    End Enum

    Public Class UpdateReportDataSetEventArgs
        Inherits EventArgs
        Public Property ReportName As String
        Public Property Data As DataTable
        Public Property UpdatedData As DataTable
    End Class

    Public Class FReports
        Inherits Form

        Public Enum FilterScope
            allFields
        End Enum

        Private ReadOnly m_Connection As DbConnection
        Private ReadOnly m_Folder As String
        Friend WithEvents cbReports As New ComboBox With {.Location = New Point(12, 12), .Width = 250, .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly lblParameter As New Label With {.Location = New Point(280, 15), .AutoSize = True}
        Public ReadOnly dgData As New DataGridView With {.Location = New Point(12, 45), .Size = New Size(760, 400), .ReadOnly = True, .AllowUserToAddRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        Public Property Filter As FilterScope
        Public ReadOnly Property SQLParameters As New Dictionary(Of String, Object)
        Public Event UpdateReportDataSetEvent(sender As Object, e As UpdateReportDataSetEventArgs)

        Public Sub New(reportsPath As String, [module] As String, searchPhrases As String(), connection As DbConnection, reportPath As String, userName As String, style As ReportWindowStyle, ausgabe As EnumReportAusgabe)
            m_Connection = connection
            m_Folder = Path.Combine(reportsPath, [module])
            Text = "Berichte " & [module] & " (" & userName & ")"
            ClientSize = New Size(784, 460)
            Controls.AddRange({cbReports, lblParameter, dgData})
            If Directory.Exists(m_Folder) Then
                cbReports.Items.AddRange(Directory.GetFiles(m_Folder, "*.sql").Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n).ToArray())
            End If
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            lblParameter.Text = String.Join("   ", SQLParameters.Select(Function(p) p.Key & " = " & CStr(p.Value)))
            If cbReports.Items.Count > 0 Then
                cbReports.SelectedIndex = 0
            End If
        End Sub

        Private Sub cbReports_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbReports.SelectedIndexChanged
            Dim data As New DataTable
            Using cmd As DbCommand = m_Connection.CreateCommand()
                cmd.CommandText = File.ReadAllText(Path.Combine(m_Folder, cbReports.Text & ".sql"))
                For Each parameter In SQLParameters
                    Dim p As DbParameter = cmd.CreateParameter()
                    p.ParameterName = parameter.Key
                    p.Value = parameter.Value
                    cmd.Parameters.Add(p)
                Next
                Using reader As DbDataReader = cmd.ExecuteReader()
                    data.Load(reader)
                End Using
            End Using
            Dim args As New UpdateReportDataSetEventArgs With {.ReportName = cbReports.Text, .Data = data}
            RaiseEvent UpdateReportDataSetEvent(Me, args)
            dgData.DataSource = If(args.UpdatedData, args.Data)
        End Sub
    End Class

End Namespace
