' Placeholders so issue 7's dialogs build before issues 3 and 4 are merged; the integrator deletes this
' file at merge, when the real code arrives.
Imports System.Text

' PLACEHOLDER for issue 3: WordToolkit.vb (out of the build until issue 3) — the licence flag and the
' INI functions, copied from it unchanged.
Public Class WordToolkit
    Public Shared 登录状态 As Boolean  '表示用户是否已经登陆

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Public Shared Function INIRead(ByVal section As String, ByVal key As String, ByVal iniFile As String) As String
        Dim buffer As String = Space(256), length As Integer
        Dim defaultValue As String = 1

        length = GetPrivateProfileString(section, key, defaultValue, buffer, buffer.Length, iniFile)
        Return Left(buffer, InStr(buffer, Chr(0)) - 1)
    End Function

    Public Shared Function INIWrite(ByVal section As String, ByVal key As String, ByVal value As String, ByVal iniFile As String) As Integer
        Dim result As Integer
        result = WritePrivateProfileString(section, key, value, iniFile)
        Select Case result
            Case 0
                Return 0
        End Select

        Return 1
    End Function
End Class

' PLACEHOLDER for issue 4: the GetObject stand-in (Mono's GetObject cannot reach running instances):
' with no path, the running instance registered under the class's ProgId; a word processor's ProgId
' (kwps.Application) is served the Word stand-in.
Friend Module GetObjectPlaceholder
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        Dim running As Object = RunningObjects.GetActive([Class])
        If running Is Nothing AndAlso String.Equals([Class], "kwps.Application", StringComparison.OrdinalIgnoreCase) Then running = RunningObjects.GetActive("Word.Application")
        If running Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
        Return running
    End Function
End Module
