''' <summary>
''' How this computer is joined to a network. This host has no Windows workgroup or domain
''' membership; a domain name set on the host (getdomainname, "(none)" when unset) counts as its
''' domain, otherwise it is not joined.
''' </summary>
Public Class NetworkInformation
    Public Enum JoinStatus
        Unjoined
        Workgroup
        Domain
    End Enum

    Public ReadOnly Property Status As JoinStatus
    Public ReadOnly Property DomainName As String

    Private Sub New(ByVal aktStatus As JoinStatus, ByVal strDomainName As String)
        Status = aktStatus
        DomainName = strDomainName
    End Sub

    Public Shared ReadOnly Property LocalComputer As NetworkInformation
        Get
            Dim strDomain As String = System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().DomainName
            If strDomain = "" Or strDomain = "(none)" Then Return New NetworkInformation(JoinStatus.Unjoined, "")
            Return New NetworkInformation(JoinStatus.Domain, strDomain)
        End Get
    End Property
End Class
