' Declares ribbon buttons, separators, split buttons and a menu as Friend WithEvents fields of the
' ribbon class, so any part of the partial class can handle their events with Handles clauses.
' Each field stays Nothing until it is assigned.
Imports Microsoft.Office.Tools.Ribbon

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    Friend WithEvents 分栏设置 As RibbonButton
    Friend WithEvents 字体宽度设置 As RibbonButton
    Friend WithEvents 当前位置插入上标 As RibbonButton
    Friend WithEvents 选项后空格变制表符 As RibbonButton
    Friend WithEvents 每个选项单独一行 As RibbonButton
    Friend WithEvents B型题转A型题 As RibbonButton
    ''' <summary>
    ''' Ribbon layout comes from the order in which controls are added to a group, not from this
    ''' declaration order.
    ''' </summary>
    Friend WithEvents Separator3 As RibbonSeparator
    Friend WithEvents 自定义答案序列 As RibbonButton
    Friend WithEvents 题目后面答案自动还原到题干后 As RibbonButton
    Friend WithEvents 选择题自动分行并加入制表符 As RibbonButton
    Friend WithEvents Separator2 As RibbonSeparator
    Friend WithEvents 重复选项检查 As RibbonButton
    Friend WithEvents 题干首行和悬挂缩进 As RibbonButton
    Friend WithEvents 填空题答案自动放到题目后面 As RibbonButton
    Friend WithEvents 题目之间增加空行 As RibbonButton
    Friend WithEvents 题干后答案存在判断 As RibbonButton
    Friend WithEvents 当前位置插入seq域编号 As RibbonButton
    ''' <summary>
    ''' A RibbonSplitButton raises Click for its main part and also opens a dropdown of items.
    ''' </summary>
    Friend WithEvents SplitButton4 As RibbonSplitButton
    Friend WithEvents SplitButton5 As RibbonSplitButton
    Friend WithEvents SplitButton6 As RibbonSplitButton
    ''' <summary>
    ''' A RibbonMenu only opens its list of items and has no Click event of its own.
    ''' </summary>
    Friend WithEvents 重复题目检查 As RibbonMenu
    Friend WithEvents 本文档重复题目检查 As RibbonButton
    Friend WithEvents 两个试卷重复题目检查 As RibbonButton
    Friend WithEvents 当前位置插入seq域大写编号 As RibbonButton

End Class
