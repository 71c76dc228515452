' Stand-in for WNetAddConnection2 of mpr.dll (both its ANSI and Unicode entry points, declared in
' src/mdlAPI.vb). There is no network share here: the remote name is taken as a folder of this
' machine (backslashes read as slashes, so "\\server\share" is the folder /server/share). A
' folder that exists is "connected"; otherwise the call answers with the codes of Windows.
Imports System.IO

Namespace WinApi

    Public Module Mpr

        Private Const NO_ERROR As Integer = 0
        Private Const ERROR_BAD_NETPATH As Integer = 53
        Private Const ERROR_BAD_DEV_TYPE As Integer = 66
        Private Const ERROR_BAD_NET_NAME As Integer = 67
        Private Const ERROR_INVALID_PARAMETER As Integer = 87
        Private Const ERROR_BAD_DEVICE As Integer = 1200
        Private Const ERROR_SESSION_CREDENTIAL_CONFLICT As Integer = 1219
        Private Const RESOURCETYPE_PRINT As Integer = 2

        ' Remote names already connected in this process, with the user that connected them.
        Private ReadOnly mConnected As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Connects lpRemoteName with the user and password given. 0 on success; 1219 when it is
        ''' already connected under another user; 53 or 67 when the path or its last part is missing.
        ''' </summary>
        Public Function WNetAddConnection2(ByVal dwType As Integer, ByVal lpLocalName As String, ByVal lpRemoteName As String,
                                           ByVal lpPassword As String, ByVal lpUserName As String, ByVal dwFlags As Integer) As Integer
            If String.IsNullOrEmpty(lpRemoteName) Then Return ERROR_INVALID_PARAMETER
            ' No drive letters or printer ports can be assigned here.
            If Not String.IsNullOrEmpty(lpLocalName) Then Return ERROR_BAD_DEVICE
            If dwType = RESOURCETYPE_PRINT Then Return ERROR_BAD_DEV_TYPE

            Dim folder As String = lpRemoteName.TrimEnd("\"c, "/"c)
            If Path.DirectorySeparatorChar <> "\"c Then folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
            If Not Directory.Exists(folder) Then
                Dim parent As String = Path.GetDirectoryName(folder)
                If Not String.IsNullOrEmpty(parent) AndAlso Directory.Exists(parent) Then Return ERROR_BAD_NET_NAME
                Return ERROR_BAD_NETPATH
            End If

            Dim user As String = If(lpUserName, "")
            SyncLock mConnected
                Dim connectedAs As String = Nothing
                If mConnected.TryGetValue(folder, connectedAs) AndAlso Not String.Equals(connectedAs, user, StringComparison.OrdinalIgnoreCase) Then
                    Return ERROR_SESSION_CREDENTIAL_CONFLICT
                End If
                mConnected(folder) = user
            End SyncLock
            Return NO_ERROR
        End Function

    End Module

End Namespace
