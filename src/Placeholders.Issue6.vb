' Placeholders for members other issues bring; the integrator deletes this file at merge.

' PLACEHOLDER for issue 3
Public Class WordToolkit
    Public Shared 登录状态 As Boolean
End Class
