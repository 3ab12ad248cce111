' Declares ribbon buttons of the Ribbon1 class as Friend WithEvents fields, grouped into regions,
' so methods of the class can handle their events with Handles clauses.
Imports Microsoft.Office.Tools.Ribbon

Partial Public Class Ribbon1
    Inherits RibbonBase

#Region "插入"
    ''' <summary>
    ''' Declaring a field creates no control, so each button stays Nothing until something assigns
    ''' it.
    ''' </summary>
    Friend WithEvents 插入图表 As RibbonButton
    Friend WithEvents 插入批注 As RibbonButton
    Friend WithEvents 插入书签 As RibbonButton
    Friend WithEvents 其他符号 As RibbonButton
    Friend WithEvents 插入对象 As RibbonButton
    Friend WithEvents 插入word文档 As RibbonButton
    Friend WithEvents 插入编号 As RibbonButton
    Friend WithEvents 插入二维码 As RibbonButton
    Friend WithEvents 自定义水印 As RibbonButton
    Friend WithEvents 插入域 As RibbonButton
#End Region

#Region "引用"
    Friend WithEvents 目录设置 As RibbonButton
    Friend WithEvents 引文目录 As RibbonButton
    Friend WithEvents 表目录 As RibbonButton
    Friend WithEvents 插入索引 As RibbonButton
    Friend WithEvents 插入交叉引用 As RibbonButton
#End Region

#Region "开发工具"
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these buttons, not just this class.
    ''' </summary>
    Friend WithEvents Xml映射窗格 As RibbonButton
    Friend WithEvents VBE编辑器 As RibbonButton
    Friend WithEvents Word加载项 As RibbonButton
    Friend WithEvents COM加载项 As RibbonButton
    Friend WithEvents 全角转为半角 As RibbonButton
#End Region

End Class
