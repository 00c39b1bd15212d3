' Stand-in for the host's sign-in and rights service (ISH.BLL.LROOE): the host signs a user in and
' grants policies by name; a name never granted gets no rights.
Namespace ISH.BLL.LROOE

    Public Class LROOEUser
        Public Property ID As Integer
        Public Property Name As String
    End Class

    Public Class LROOESecurityPolicy
        Public Property AllowRead As Boolean
        Public Property AllowWrite As Boolean
        Public Property GroupLevel As Integer
    End Class

    Public NotInheritable Class LROOESecurityProvider
        Private Shared ReadOnly m_Policies As New Dictionary(Of String, LROOESecurityPolicy)

        Public Shared Property CurrentUser As LROOEUser

        Public Shared Sub Grant(name As String, policy As LROOESecurityPolicy)
            m_Policies(name) = policy
        End Sub

        Public Shared Function GetInheritedSecPolicy(name As String) As LROOESecurityPolicy
            If m_Policies.ContainsKey(name) Then
                Return m_Policies(name)
            End If
            Return New LROOESecurityPolicy With {.GroupLevel = Integer.MaxValue}
        End Function
    End Class

End Namespace
