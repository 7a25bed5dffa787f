''' <summary>
''' Reads string values from INI files through the Windows profile API declared here, bound to its
''' ANSI entry points. GetIniFileString hands GetPrivateProfileString a 255-character space-filled
''' buffer, which the call fills with the stored value or the given default, and then cuts the
''' result at the first NUL.
''' </summary>
Public Class IniFileHandler
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileInt Lib "KERNEL32.DLL" Alias "GetPrivateProfileIntA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function WritePrivateProfileInt Lib "KERNEL32.DLL" Alias "WritePrivateProfileIntA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpInt As Integer, ByVal lpFileName As String) As Integer

    '
    ' INIファイルにアクセスする Function
    '
    Public Shared Function GetIniFileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpFileName As String) As String
        ' The buffer length caps the result: a longer value comes back truncated, because the API
        ' keeps one of the 255 slots for its terminating NUL.
        Dim Buf As String

        ' 文字列用示変数作成
        Buf = Space(255)

        ' INIファイルから文字列を取得する
        GetPrivateProfileString(lpAppName, lpKeyName, lpDefault, Buf, Len(Buf), lpFileName)

        ' 取得した文字列を戻り値に設定
        ' Only the text before the first NUL is kept, dropping the buffer's space padding.
        Return Left(Buf, InStr(Buf, Chr(0)) - 1)
    End Function

End Class
