' Declares the Ribbon1 ribbon controls as Friend WithEvents fields, so any method in the class
' with a Handles clause on one receives that control's events, and other code in the assembly can
' reach the controls directly.
Imports Microsoft.Office.Tools.Word
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.Office.Tools
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports System.Drawing
Imports System.Text.Encoding
Imports API
Imports Microsoft.Office.Interop

Partial Public Class Ribbon1

    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

#Region " 文档解锁 开始 "

    Friend WithEvents 文档解锁 As Microsoft.Office.Tools.Ribbon.RibbonButton
#End Region

    ''' <summary>
    ''' A toggle button keeps a Checked state between clicks, so its handler can read whether the
    ''' option is now on or off.
    ''' </summary>
    Friend WithEvents 显示所有符号 As Microsoft.Office.Tools.Ribbon.RibbonToggleButton


#Region " 选择题自动分行 "
    Friend WithEvents PPT选定段落出现随机动画 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 选择题自动分行 As Microsoft.Office.Tools.Ribbon.RibbonButton

#End Region


#Region " 图表坐标轴黑粗 "
    Friend WithEvents 选区坐标轴黑粗 As Microsoft.Office.Tools.Ribbon.RibbonButton
#End Region

#Region " 图表坐标轴黑粗 "
    ''' <summary>
    ''' A separator only draws a divider inside its group and raises no Click event, so this field
    ''' gives no command to handle.
    ''' </summary>
    Friend WithEvents 图表坐标轴 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
#End Region

    Friend WithEvents 全文图表坐标轴黑粗 As Microsoft.Office.Tools.Ribbon.RibbonButton

#Region " 选项检查 "
    Friend WithEvents 选项次序不规范检查 As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' A ribbon menu opens a drop-down of other ribbon items; the items run the commands, not the
    ''' menu itself.
    ''' </summary>
    Friend WithEvents 题干选项缩进 As Microsoft.Office.Tools.Ribbon.RibbonMenu
#End Region
    Friend WithEvents 全文图片自动调整宽度 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button4 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 图片亮度对比度调整 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 证件图片调整大小A4 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 环绕表格转嵌入 As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' A split button raises its own Click from its main part and opens its listed items from the
    ''' arrow part, giving one default action plus a drop-down.
    ''' </summary>
    Friend WithEvents 其他工具 As Microsoft.Office.Tools.Ribbon.RibbonSplitButton

#Region " 答案部分切换黑白色 "
    Friend WithEvents 答案部分切换黑白色 As Microsoft.Office.Tools.Ribbon.RibbonButton

#End Region
    Friend WithEvents Button19 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button20 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button22 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button25 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button24 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button23 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button21 As Microsoft.Office.Tools.Ribbon.RibbonButton

#Region " 嵌入表格转环绕表格 "
    Friend WithEvents 嵌入表格转环绕 As Microsoft.Office.Tools.Ribbon.RibbonButton

#End Region

    Friend WithEvents Button18 As Microsoft.Office.Tools.Ribbon.RibbonButton

    Friend WithEvents 嵌入图片转环绕 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 按Txt列表读取word文档 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 删除空白页 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 尾部空格添加下划线 As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
