' Thin wrappers that pass INI-file, network-connection, last-error and postal-barcode calls on to
' the WinApi.Kernel32, WinApi.Mpr and WinApi.YuBar declarations, so the rest of the program calls
' them by their Windows API names. YubinBarcode is the native step that CBar処理 relies on.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Module mdlAPI
    'INIファイル文字列取得関数
    Function GetPrivateProfileString( _
    ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByRef lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
        ' This overload receives the text through a ByRef String; the next one takes a
        ' StringBuilder, whose buffer the caller sizes to match nSize.
        Return WinApi.Kernel32.GetPrivateProfileString(lpAppName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

    '2013.05.30 追記　　（VB.net 2010　でストリングビルダーを受けなくてはいけないため、オーバーロードする）
    Function GetPrivateProfileString( _
    ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As System.Text.StringBuilder, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
        Return WinApi.Kernel32.GetPrivateProfileString(lpAppName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
    End Function

    'INIファイル文字列変更関数
    Function WritePrivateProfileString( _
    ByVal lpApplicationName As String, _
    ByVal lpKeyName As String, _
    ByVal lpString As String, _
    ByVal lpFileName As String) As Integer
        Return WinApi.Kernel32.WritePrivateProfileString(lpApplicationName, lpKeyName, lpString, lpFileName)
    End Function

    'INIファイル指定セクション文字列全取得関数
    Function GetPrivateProfileSection( _
    ByVal lpAppName As String, _
    ByRef lpReturnedString As String, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
        Return WinApi.Kernel32.GetPrivateProfileSection(lpAppName, lpReturnedString, nSize, lpFileName)
    End Function

    'エラーコード取得関数
    Function GetLastError() As Integer
        Return WinApi.Kernel32.GetLastError()
    End Function


    '-----------------------------------------------------------------------
    '以下追加宣言　2004.03.04
    '-----------------------------------------------------------------------
    '                                                    2010.12.13  Byval → Byref
    Public Function WNetAddConnection2(ByRef lpNetResource As NETRESOURCE, ByVal lpPassword As String, ByVal lpUserName As String, ByVal dwFlags As Integer) As Integer
        ' Only dwType, lpLocalName and lpRemoteName are passed on; the other NETRESOURCE fields
        ' have no effect on the call.
        Return WinApi.Mpr.WNetAddConnection2(lpNetResource.dwType, lpNetResource.lpLocalName, lpNetResource.lpRemoteName, lpPassword, lpUserName, dwFlags)
    End Function
    ''' <summary>
    ''' Identical to WNetAddConnection2 and calls the same underlying routine.
    ''' </summary>
    Public Function WNetAddConnection2U(ByRef lpNetResource As NETRESOURCE, ByVal lpPassword As String, ByVal lpUserName As String, ByVal dwFlags As Integer) As Integer
        Return WinApi.Mpr.WNetAddConnection2(lpNetResource.dwType, lpNetResource.lpLocalName, lpNetResource.lpRemoteName, lpPassword, lpUserName, dwFlags)
    End Function
    '戻り値が正常の場合の値
    Public Const RESOURCE_CONNECTED As Integer = 1
    ''' <summary>
    ''' Values used with NETRESOURCE and dwFlags; CONNECT_UPDATE_PROFILE (1) asks Windows to
    ''' remember the connection in the user profile.
    ''' </summary>
    Public Const RESOURCETYPE_ANY As Integer = 0
    Public Const RESOURCEDISPLAYTYPE_SHARE As Integer = 3 '共有
    Public Const CONNECT_UPDATE_PROFILE As Integer = &H1


    Public Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure

    '+++++++++++++++++++++++++++++++
    '2次元バーコード　'
    '+++++++++++++++++++++++++++++++
    Friend Function YubinBarcode(ByVal incode1 As String, ByVal p1 As String, ByVal outcode As System.Text.StringBuilder) As Integer
        ' Returns the native status code; the barcode text is written into outcode, whose capacity
        ' the caller sets.
        Return WinApi.YuBar.YubinBarcode(incode1, p1, outcode)
    End Function

End Module
