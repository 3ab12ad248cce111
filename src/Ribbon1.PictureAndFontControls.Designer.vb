Partial Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    Friend WithEvents 图片转PDF As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button17 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 图片提取 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 图片去除组合 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 浮动图像转嵌入 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 删除小图片 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 删除非图片图形元素 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Group10 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents fontsco As Microsoft.Office.Tools.Ribbon.RibbonComboBox
    Friend WithEvents ComboBox2 As Microsoft.Office.Tools.Ribbon.RibbonComboBox
    Friend WithEvents Box1 As Microsoft.Office.Tools.Ribbon.RibbonBox
    Friend WithEvents Box2 As Microsoft.Office.Tools.Ribbon.RibbonBox
    Friend WithEvents 清除选定格式 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 页面边框底纹 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 插入图片 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 绘制表格 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 样式管理器 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Box3 As Microsoft.Office.Tools.Ribbon.RibbonBox
    Friend WithEvents 插入 As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents 常用01 As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents 常用02 As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents 屏幕截图 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Menu3 As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents 插入表格 As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
