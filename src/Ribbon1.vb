' Ribbon1 is a partial ribbon class. Its constructor passes the ribbon factory from
' AddInHost.AddInContext to the base class and then calls BuildRibbonControls. The fields below
' hold its groups, buttons, edit boxes, separator and split button.
Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    Public Sub New()
        ' The factory goes to MyBase.New here because Visual Basic requires the base constructor
        ' call to be the constructor's first statement.
        MyBase.New(AddInHost.AddInContext.ApplicationFactory.GetRibbonFactory())
        ' This call runs only after the base ribbon has been constructed with that factory.
        BuildRibbonControls()
    End Sub

    ''' <summary>
    ''' With WithEvents, methods declared with Handles on these fields start receiving events
    ''' whenever a control is assigned to the field.
    ''' </summary>
    Friend WithEvents Button14 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button15 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Separator1 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents Group8 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents EditBox1 As Microsoft.Office.Tools.Ribbon.RibbonEditBox
    Friend WithEvents EditBox2 As Microsoft.Office.Tools.Ribbon.RibbonEditBox
    Friend WithEvents EditBox3 As Microsoft.Office.Tools.Ribbon.RibbonEditBox
    Friend WithEvents 下一个一般 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 下一个通配 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 下一个正则 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents 软件注册 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 加页码 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 去除段落首尾空格 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 自动编号替换为手动编号 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 批量设定选定区域图片宽度 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Group9 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents 表格行列转置 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 大纲级别转标题 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 段落间距增加 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 段落间距减小 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 三线表 As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
End Class
