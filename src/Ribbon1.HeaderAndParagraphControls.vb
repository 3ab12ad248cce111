' Declares the buttons of the Ribbon1 ribbon, which derives from RibbonBase, as Friend WithEvents
' fields of type RibbonButton.
Imports Microsoft.Office.Tools.Ribbon

Partial Public Class Ribbon1

    Inherits RibbonBase

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause on them follows whatever button the
    ''' field currently holds: assigning a new button moves the handlers to it, and Nothing leaves
    ''' none attached.
    ''' </summary>
    Friend WithEvents 删除页眉 As RibbonButton

    Friend WithEvents 删除页码 As RibbonButton

    Friend WithEvents 页码重新开始于1 As RibbonButton

    Friend WithEvents 页脚链接到前一节 As RibbonButton

    Friend WithEvents 页眉链接到前一节 As RibbonButton

    Friend WithEvents 页眉视图 As RibbonButton

    Friend WithEvents 换行符转为段落标记 As RibbonButton

    Friend WithEvents 自动设置章节标题 As RibbonButton

    Friend WithEvents 删除页眉页脚 As RibbonButton

    Friend WithEvents 快速定位目录位置 As RibbonButton

    Friend WithEvents 微克处理加空格 As RibbonButton

    Friend WithEvents 参考文献格式整理 As RibbonButton

    Friend WithEvents 西文换行 As RibbonButton

    Friend WithEvents 无空行粘贴 As RibbonButton

    Friend WithEvents 全文去除域和超链接 As RibbonButton

    Friend WithEvents 清除格式 As RibbonButton

    Friend WithEvents 选定段落增加大写编号 As RibbonButton

    Friend WithEvents 无格式粘贴及删除空行 As RibbonButton

    Friend WithEvents Word转PDF As RibbonButton

    Friend WithEvents Button16 As RibbonButton

    Friend WithEvents Word转图片 As RibbonButton

End Class
