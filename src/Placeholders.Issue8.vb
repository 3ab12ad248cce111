' Placeholders for members other issues bring in (deleted by the integrator at merge).
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Ribbon1
    Private _wordApp As Microsoft.Office.Interop.Word.Application ' PLACEHOLDER for issue 3
End Class

Public Class WordToolkit ' PLACEHOLDER for issue 3
    Public Shared 登录状态 As Boolean ' PLACEHOLDER for issue 3
    Public Shared 剩余天数 As Integer ' PLACEHOLDER for issue 3
    Public Shared MyCpuID As String ' PLACEHOLDER for issue 3
    Public Function ZL时间获取() ' PLACEHOLDER for issue 3
        Return DateTime.Now
    End Function
    Public Function EncryptDes(ByVal plainText As String, Optional key As String = "YOUR_KEY", Optional ByVal iv As String = "YOUR__IV") As String ' PLACEHOLDER for issue 3
        Return plainText
    End Function
    Public Sub 注册表写入(ByVal hive As String, ByVal subKeyPath As String, ByVal valueName As String, ByVal value As String) ' PLACEHOLDER for issue 3
    End Sub
End Class

Partial Public Class Ribbon1
    Private Sub ClearHeaderClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) ' PLACEHOLDER for issue 3
    End Sub
    Public Sub 进度条函数测试简单版() ' PLACEHOLDER for issue 3
    End Sub
    Public Sub 进度条函数测试专业版() ' PLACEHOLDER for issue 3
    End Sub
    Public Sub 进度条函数测试专业版02() ' PLACEHOLDER for issue 3
    End Sub
End Class

Public Class Word转PDF ' PLACEHOLDER for issue 7
    Inherits Form
End Class
Public Class 文档转图片 ' PLACEHOLDER for issue 7
    Inherits Form
End Class
Public Class 图片转PDF ' PLACEHOLDER for issue 6
    Inherits Form
End Class
Public Class 文档内图片提取 ' PLACEHOLDER for issue 7
    Inherits Form
End Class
Public Class Word文档图片删除 ' PLACEHOLDER for issue 7
    Inherits Form
End Class
Public Class 按Txt列表读取word文档 ' PLACEHOLDER for issue 7
    Inherits Form
End Class
Public Class 通配符查找增强 ' PLACEHOLDER for issue 4
    Inherits Form
End Class
Public Class FormTop ' PLACEHOLDER for issue 4
    Implements IWin32Window
    Public Sub New(ByVal handle As Integer)
    End Sub
    Public ReadOnly Property Handle As IntPtr Implements IWin32Window.Handle
End Class
Namespace Global.WordAddIn.Support
    Partial Friend Module GlobalState
        Friend Class NativeMethods ' PLACEHOLDER for issue 4
            Public Shared Function FindWindow(ByVal cls As String, ByVal win As String) As Integer
                Return 0
            End Function
        End Class
    End Module
End Namespace

Partial Public Class Ribbon1
    Private Sub ShowRegistration(sender As Object, e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles 软件注册.Click ' PLACEHOLDER for issue 3 (as in Ribbon1.7)
        Dim 窗 As New 软件注册
        窗.ShowDialog()
    End Sub
End Class
