' Host example: stands in for the host program. It opens the sample database (made from
' src/Schema.sql and SampleData.sql when missing) as the active project's data source, signs a user
' in with the plug-in's rights, sets the reports folder and shows DataQualityManagement in a window.
' Options: a database file, and --readonly for a user with read rights only.
Imports GarlaRen
Imports ISH.BLL.LROOE
Imports ISH.PlugInLib
Imports ISH.XMLStructure

Public Module Program

    ''' <summary>The data source name of the sample project; the plug-in's setting DataSource names it.</summary>
    Public Const DataSourceName As String = "BezugDB"

    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim database As String = If(args.FirstOrDefault(Function(a) Not a.StartsWith("--")), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.db"))
        Application.Run(Start(database, args.Contains("--readonly")))
    End Sub

    Public Function Start(database As String, readOnlyUser As Boolean) As Form
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim isNew As Boolean = Not File.Exists(database)
        Dim ds As New ISHDataSource(database)
        If isNew Then
            For Each script In {"Schema.sql", "SampleData.sql"}
                Using cmd As DbCommand = ds.Connection.CreateCommand()
                    cmd.CommandText = File.ReadAllText(Path.Combine(baseDir, script))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End If
        XMLProject.ActiveProject = New XMLProject()
        XMLProject.ActiveProject.AddDataSource(DataSourceName, ds)

        Dim plugIn As Type = GetType(DataQualityManagement)
        LROOESecurityProvider.CurrentUser = New LROOEUser With {.ID = 1, .Name = If(readOnlyUser, "leser", "verwalter")}
        LROOESecurityProvider.Grant(plugIn.GetCustomAttribute(Of SecurityInfoAttribute).Name,
                                    New LROOESecurityPolicy With {.AllowRead = True, .AllowWrite = Not readOnlyUser, .GroupLevel = 500})
        PlugInManager.ReportsPath = Path.Combine(baseDir, "Reports")

        ' The window takes the screen's size after its font scaling, so its anchored controls keep their places.
        Dim mainScreen As New DataQualityManagement
        Dim window As New Form With {.Text = plugIn.GetCustomAttribute(Of PlugInInfoAttribute).Caption, .ClientSize = mainScreen.Size}
        mainScreen.Dock = DockStyle.Fill
        window.Controls.Add(mainScreen)
        Return window
    End Function

End Module
