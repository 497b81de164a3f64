Option Compare Text
Imports System.Security
Imports System.Security.Principal
Imports System.Runtime.InteropServices

Public Class Security
''' <summary>
''' Reports administrator membership, counting split-token administrators as administrators even
''' when the process runs non-elevated.
''' </summary>
Public Class UAC
    <DllImport("advapi32.dll", SetLastError:=True)> _
    Private Shared Function GetTokenInformation(ByVal tokenHandle As IntPtr, _
        ByVal infoClass As TokenInformationClass, ByVal tokenInformation As IntPtr, _
        ByVal tokenInformationLength As Integer, ByRef returnLength As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Members are numbered from 1 in native order and must not be reordered; TokenElevationType is
    ''' 18.
    ''' </summary>
    Private Enum TokenInformationClass
        TokenUser = 1
        TokenGroups
        TokenPrivileges
        TokenOwner
        TokenPrimaryGroup
        TokenDefaultDacl
        TokenSource
        TokenType
        TokenImpersonationLevel
        TokenStatistics
        TokenRestrictedSids
        TokenSessionId
        TokenGroupsAndPrivileges
        TokenSessionReference
        TokenSandBoxInert
        TokenAuditPolicy
        TokenOrigin
        TokenElevationType
        TokenLinkedToken
        TokenElevation
        TokenHasRestrictions
        TokenAccessInformation
        TokenVirtualizationAllowed
        TokenVirtualizationEnabled
        TokenIntegrityLevel
        TokenUiAccess
        TokenMandatoryPolicy
        TokenLogonSid
        MaxTokenInfoClass
    End Enum

    ''' <summary>
    ''' Values match the native elevation types 1 to 3 read from the token.
    ''' </summary>
    Private Enum TokenElevationType
        TokenElevationTypeDefault = 1
        TokenElevationTypeFull
        TokenElevationTypeLimited
    End Enum

    ''' <summary>
    ''' Throws InvalidOperationException when the identity or the token information cannot be read.
    ''' </summary>
    Public Shared Function IsUserAdmin() As Boolean
        Dim user As WindowsIdentity = WindowsIdentity.GetCurrent()

        If user Is Nothing Then
            Throw New InvalidOperationException("Couldn't get the current user identity")
        End If

        Dim principal As New WindowsPrincipal(user)

        ' quick check, will return true for true administrators running
        ' non-elevated and all users in administrative groups

        If (principal.IsInRole(WindowsBuiltInRole.Administrator)) Then
            Return True
        End If

        ' if This is XP or earlier, the user isn't an administrator
        ' and we are done

        If Environment.OSVersion.Platform <> PlatformID.Win32NT OrElse _
            Environment.OSVersion.Version.Major < 6 Then Return False

        ' The user is a member of an administrative group, but is not
        ' elevated at this time. We need to check for elevation
        ' using the GetTokenInformation API

        Dim tokenTypeLen As Integer = Marshal.SizeOf(GetType(Integer))
        ' The elevation type is a 4-byte value; tokenTypeLen also receives the length written
        ' back.
        Dim elevationTypePtr As IntPtr = Marshal.AllocHGlobal(tokenTypeLen)

        Try
            Dim getTokenResult As Boolean = _
                GetTokenInformation(user.Token, _
                TokenInformationClass.TokenElevationType, elevationTypePtr, _
                tokenTypeLen, tokenTypeLen)

            ' The Win32 error becomes the inner exception of the thrown InvalidOperationException.
            If Not getTokenResult Then
                Dim ex As Exception = _
                    Marshal.GetExceptionForHR(Marshal.GetHRForLastWin32Error())

                Throw New InvalidOperationException("Couldn't " & _
                    "get token information", ex)
            End If

            Dim elevationType As TokenElevationType = _
                CType(Marshal.ReadInt32(elevationTypePtr), TokenElevationType)

            ' Both split-token cases return True, so True does not mean the process is elevated.
            Select Case elevationType
                Case TokenElevationType.TokenElevationTypeDefault
                    ' TokenElevationTypeDefault - User is not using a 'Split Token'.
                    ' This means either the UAC is turned off, 
                    ' or the user is not an Admin.
                    Return False

                Case TokenElevationType.TokenElevationTypeFull
                    ' TokenElevationTypeFull - User has a 'split Token', and is 
                    ' running elevated. 
                    Return True

                Case TokenElevationType.TokenElevationTypeLimited
                    ' TokenElevationTypeLimited - User has a 'split Token', but is NOT 
                    ' running elevated.
                    ' This means System will prompt for elevation when running an app 
                    ' that WILL use the elevated token.
                    Return True
                ' Any value outside 1 to 3 is treated as not administrator.
                Case Else
                    Return False
            End Select


        Finally
            ' Freed in Finally so the buffer is released when the call fails and throws.
            If elevationTypePtr <> IntPtr.Zero Then Marshal.FreeHGlobal(elevationTypePtr)
        End Try
    End Function


End Class
End Class
