' Stand-in for the host library's plug-in frame (ISH.PlugInLib): the base class, attributes and
' header control that the plug-in uses, and the reports folder that the host sets.
Namespace ISH.PlugInLib

    Public MustInherit Class AbstractPlugInUC
        Inherits UserControl
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class PlugInInfoAttribute
        Inherits Attribute
        Public ReadOnly Property Name As String
        Public ReadOnly Property Visible As Boolean
        Public ReadOnly Property Caption As String
        Public Sub New(name As String, visible As Boolean, caption As String)
            Me.Name = name
            Me.Visible = visible
            Me.Caption = caption
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class SecurityInfoAttribute
        Inherits Attribute
        Public ReadOnly Property Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class ucHeader
        Inherits UserControl
        Private ReadOnly m_Title As New Label With {.Dock = DockStyle.Fill}
        Public Property ShowReports As Boolean
        Public Property ShowHelp As Boolean
        Public Sub New()
            Controls.Add(m_Title)
        End Sub
        Public Property Title As String
            Get
                Return m_Title.Text
            End Get
            Set(value As String)
                m_Title.Text = value
            End Set
        End Property
    End Class

    Public NotInheritable Class PlugInManager
        Public Shared Property ReportsPath As String
    End Class

End Namespace
