Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the main screen as the host example does, over a fresh sample database, and answers the
''' modal dialogs it shows: message boxes with the queued answers (OK when none is queued), any
''' other modal form through the handler given to WithDialog.
''' </summary>
Friend NotInheritable Class Screen
    Implements IDisposable

    Public ReadOnly Window As Form
    Public ReadOnly Main As DataQualityManagement
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private m_OnDialog As Action(Of Form)
    Private m_Failure As Exception
    Private ReadOnly m_Database As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
    Private ReadOnly m_Handled As New HashSet(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    Private WithEvents m_SecondTimer As New Timer With {.Interval = 50}

    Public Sub New(Optional readOnlyUser As Boolean = False)
        m_Timer.Start()
        m_SecondTimer.Start()
        Window = Host.Program.Start(m_Database, readOnlyUser)
        Window.Show()
        Main = CType(Window.Controls(0), DataQualityManagement)
        Pump()
    End Sub

    ''' <summary>Runs action, which opens a modal form, and hands that form to onDialog; a failure there fails the test.</summary>
    Public Sub WithDialog(onDialog As Action(Of Form), action As Action)
        m_OnDialog = onDialog
        action()
        Pump()
        If m_Failure IsNot Nothing Then
            Throw New Exception("in the dialog", m_Failure)
        End If
    End Sub

    Public Sub Pump(Optional milliseconds As Integer = 100)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
        Loop While Date.Now < until
    End Sub

    Public Function Query(sql As String) As DataTable
        Return ISH.XMLStructure.XMLProject.ActiveProject.GetDataSource(Host.Program.DataSourceName).RunQuery(sql)
    End Function

    ''' <summary>The rows the matrix shows, as "LiegID/ObjID".</summary>
    Public Function Rows() As List(Of String)
        Return Main.dgMatrix.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("colLiegID").Value) & "/" & CStr(r.Cells("colObjID").Value)).ToList()
    End Function

    Public Function Cell(liegObj As String, column As String) As DataGridViewCell
        Return Main.dgMatrix.Rows(Rows().IndexOf(liegObj)).Cells(column)
    End Function

    ''' <summary>Clicks a grid cell as the grid reports a mouse click: a content click on a button column.</summary>
    Public Sub Click(grid As DataGridView, rowIndex As Integer, columnName As String, Optional kind As String = Nothing)
        Dim args As New DataGridViewCellEventArgs(grid.Columns(columnName).Index, rowIndex)
        grid.CurrentCell = grid.Rows(rowIndex).Cells(columnName)
        kind = If(kind, If(TypeOf grid.Columns(columnName) Is DataGridViewButtonColumn, "OnCellContentClick", "OnCellClick"))
        GetType(DataGridView).GetMethod(kind, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {args})
        Pump()
    End Sub

    ''' <summary>Both timers answer: while one runs a dialog's handler, the other answers what that opens.</summary>
    Private Sub Answer(sender As Object, e As EventArgs) Handles m_Timer.Tick, m_SecondTimer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not m_Handled.Contains(f)).ToList()
            m_Handled.Add(frm)
            If frm.GetType().Name = "MessageBoxForm" Then
                Dim text As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Messages.Add(CStr(text.GetValue(frm)))
                frm.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            Else
                Try
                    m_OnDialog(frm)
                Catch ex As Exception
                    m_Failure = If(m_Failure, ex)
                    frm.Close()
                End Try
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Stop()
        m_SecondTimer.Stop()
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Close()
        Next
        Window.Dispose()
        File.Delete(m_Database)
    End Sub
End Class
