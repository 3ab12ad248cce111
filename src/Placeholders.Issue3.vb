' Placeholders so that Ribbon1.7 - 1.11 build before the other issues' code is merged.
' The integrator deletes this file when the real forms and methods arrive.

' PLACEHOLDER for issue 8
Partial Friend Class 软件注册
    Inherits Form
End Class

' PLACEHOLDER for issue 8
Partial Friend Class ZL文件批量重命名
    Inherits Form
End Class
