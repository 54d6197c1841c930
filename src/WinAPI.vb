Imports System.Runtime.InteropServices

''' <summary>Оголошення функцій Windows API, які викликає програма</summary>
Module WinAPI

    ''' <summary>
    ''' Only the generic credential type is declared, value 1, as the Credential Manager API defines
    ''' it.
    ''' </summary>
    Friend Enum CredentialType As UInteger
        Generic = 1
    End Enum

    ''' <summary>
    ''' Value 2 keeps the credential for this user on this machine beyond the logon session.
    ''' </summary>
    Friend Enum CredPersist As UInteger
        LocalMachine = 2
    End Enum

    ''' <summary>Структура CREDENTIALW</summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Friend Structure Credential
        ''' <summary>
        ''' Sequential layout means field order and types must match CREDENTIALW; LastWritten
        ''' carries its FILETIME as one 64-bit value.
        ''' </summary>
        Public Flags As UInteger
        Public Type As CredentialType
        Public TargetName As String
        Public Comment As String
        Public LastWritten As Long
        ''' <summary>
        ''' Byte count of the secret that CredentialBlob points to.
        ''' </summary>
        Public CredentialBlobSize As UInteger
        Public CredentialBlob As IntPtr
        Public Persist As CredPersist
        Public AttributeCount As UInteger
        Public Attributes As IntPtr
        Public TargetAlias As String
        Public UserName As String
    End Structure

    ''' <summary>
    ''' On success credentialPtr points to memory the system allocated; it must be released with
    ''' CredFree.
    ''' </summary>
    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Function CredReadW(target As String, type As CredentialType, reservedFlag As Integer, ByRef credentialPtr As IntPtr) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Function CredWriteW(<[In]> ByRef userCredential As Credential, flags As UInteger) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Function CredDeleteW(target As String, type As CredentialType, flags As Integer) As Boolean
    End Function

    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Sub CredFree(buffer As IntPtr)
    End Sub

    ''' <summary>
    ''' The ANSI entry point, matching CharSet.Ansi for the URL string.
    ''' </summary>
    <DllImport("wininet.dll", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Friend Function InternetCheckConnectionA(lpszUrl As String, dwFlags As Integer, dwReserved As Integer) As Boolean
    End Function

    <DllImport("wininet.dll", SetLastError:=True)>
    Friend Function InternetAttemptConnect(dwReserved As Integer) As Integer
    End Function

    ''' <summary>
    ''' nCmdShow takes the Windows SW_ show-state values.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Function ShowWindow(hWnd As IntPtr, nCmdShow As Integer) As Boolean
    End Function

End Module
