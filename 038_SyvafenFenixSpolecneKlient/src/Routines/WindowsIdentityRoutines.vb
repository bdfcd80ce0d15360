Imports System.Security.Principal
Imports System.String
Imports Syvafen.Fenix.SpolecneKlient.Routines.StringRoutines

Namespace Routines
Public NotInheritable Class WindowsIdentityRoutines
    Private Const _domainSeparator As String = "\"

    Private Sub New()
    End Sub

    Public Shared Function ExtractUserName(name As String) As String
        If IsBlank(name) Then
            Return Empty
        End If

        Return name.Substring(findIndexOfDomaiSeparator(name) + 1)
    End Function

    Public Shared Function ExtractDomainName(name As String) As String
        If IsNotBlank(name) AndAlso name.Contains(_domainSeparator) Then
            Return name.Substring(0, findIndexOfDomaiSeparator(name))
        End If

        Return Empty
    End Function

    Private Shared Function findIndexOfDomaiSeparator(name As String) As Integer
        Return name.IndexOf(_domainSeparator, StringComparison.CurrentCultureIgnoreCase)
    End Function

    Public Shared Function MakeUserNameFormCurrentDomain(userName As String) As String
        ' Pairs the current account's domain with the user part of userName. If the current name
        ' has no domain, the result starts with a backslash.
        Return ExtractDomainName(WindowsIdentity.GetCurrent().Name) & _domainSeparator & ExtractUserName(userName)
    End Function

    Public Shared Function IsValidCurrentWindowsIdentityName(name As String) As Boolean
        Return WindowsIdentity.GetCurrent().Name.Equals(name, StringComparison.CurrentCultureIgnoreCase)
    End Function
End Class
End Namespace
