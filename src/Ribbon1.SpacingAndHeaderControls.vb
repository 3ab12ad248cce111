' Declares, in the Ribbon1 partial class, the ribbon button fields through which the class's event
' handlers and other code reach its buttons. Each field is Friend WithEvents and typed as a
' RibbonButton, so any handler that names one of them in a Handles clause is attached to whatever
' button object the field currently holds.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word
Imports API
Imports System.Web
Imports Microsoft.Win32
Imports System.IO.Compression

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new button to a field moves its
    ''' Handles-bound handlers to the new object, and while a field is Nothing those handlers
    ''' receive no events.
    ''' </summary>
    Friend WithEvents 全文三线表 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 自定义间距 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 字体提升 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 字体下降 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 全文字体去除底色 As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' Renaming any field breaks every Handles clause or assignment that uses the old name until
    ''' they are renamed with it.
    ''' </summary>
    Friend WithEvents Button8 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button6 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button1 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button3 As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' Friend access lets any code in the same assembly read or replace these buttons, not just
    ''' code in Ribbon1.
    ''' </summary>
    Friend WithEvents 页眉设置 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 断开页眉页码联系 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 断开页眉联系 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 断开页码联系 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 罗马格式页码 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 阿拉伯格式页码 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Button5 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 当前位置插入目录 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 页边距快速调整 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 一级目录加粗 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 分节符 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents 分页符 As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
