Option Strict On
Option Explicit On


Imports Word实用工具箱
Namespace Global.DocTools.Resources
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module ImageResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DocTools.Resources.ImageResources", GetType(ImageResources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _360截图20201109221817391() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(42), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _360截图202011092218173911() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(90), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _360截图202102171652070151() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(140), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _360截图202102171654376351() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(190), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ADD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(240), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bird1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(250), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bird2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(264), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B型题转A型题() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(278), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Job_50px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(296), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jpg_25px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(316), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NOrestore() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(336), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property other() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(358), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(372), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Parallel_Workflow_50px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(384), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PDF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(432), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PDF加密() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(442), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Police_Badge_50px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(456), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QQ图片20210331163645() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(494), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quanwen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(534), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Registration() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(552), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search_64px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(580), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Skyscrapers_50px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(606), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property table() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(642), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tihuan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(656), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Time_Card_50px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(672), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property txt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(704), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property unlock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(714), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Video_Projector_50px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(730), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property word通ppt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(774), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property xuanqu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(794), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 一级目录加粗() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(810), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 三线表() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(826), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 上标() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(836), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 允许西文字符换行() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(844), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 全文三线表() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(864), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 全文字体去除底色() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(878), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 其他工具() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(898), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 分割() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(910), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 分节符() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(918), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 分页符() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(928), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除小图片() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(938), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除无格式粘贴及删除空行() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(952), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除空行() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(980), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除非图元素() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(992), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除页眉() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1008), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除页眉页脚() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1020), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 删除页码() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1036), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 动画() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1048), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 千分位() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1056), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 单独一行() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1066), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 去除段落首尾空格() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1078), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 参考文献格式() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1098), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 右箭头() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1114), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 合并() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1124), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 图片去除组合() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1132), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 图片工具() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1148), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 图片提取() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1160), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 图片调整亮度() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1172), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 图片转PDF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1188), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 填空题答案放到题目后面() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1204), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 大纲级别转标题() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1230), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 对比度() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1248), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 尾部空格下划线() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1258), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 嵌入转环绕() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1276), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 工具() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1290), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 左箭头() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1298), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 常用01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1308), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 常用02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1320), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 常用03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1332), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 当前位置插入seq大写() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1344), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 当前位置插入seq小写() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1370), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 当前位置插入目录() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1396), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 微克() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1416), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 快速定位目录() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1424), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 恢复() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1440), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 批量设定选定区域图片宽度() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1448), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 批量重命名() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1476), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 批量重命名1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1490), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 换行符转段落标记() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1506), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 插入() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1526), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 文字工具() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1534), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 文档() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1546), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 文档分割() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1554), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 文档合并() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1566), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 文档转图片() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1578), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 断开联系() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1592), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 断开联系2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1604), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 断开联系3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1618), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 无格式粘贴() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1632), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 更多共价键() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1646), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 更新地址() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1660), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 未使用() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1672), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 段落() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1682), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 段落处理() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1690), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 注册表() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1702), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 浮动图转嵌入() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1712), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 清除格式() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1728), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 画图() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1740), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 空格转制表符() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1748), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 空行() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1764), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 缩进() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1772), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 罗马格式页码() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1780), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 自动编号替换为手动编号() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1796), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 自动设置章节标题哦() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1822), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 自定义答案序列() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1844), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 莲花() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1862), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 表格行列转置() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1870), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 计算器() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1886), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 记事本() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1896), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 论文常用() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1906), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 设置页眉() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1918), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 证件() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1930), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 还原0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1938), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 选定段落加小写编号() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1948), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 选定段落增加大写编号() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1970), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 选择题自动分行01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(1994), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 选择题自动分行02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2016), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 选项01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2038), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 选项次序不规范检查() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2050), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 速读法但是() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2072), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 重复选项检查() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2086), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 阿拉伯数字页码() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2102), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 阿拉伯数字页码1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2120), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 页眉视图() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2140), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 页眉链接() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2152), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 页眉页码() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2164), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 页码重新开始() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2176), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 页脚链接() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2192), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 页边距调整() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2204), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 题干后答案存在判断() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2218), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 题干选项缩进() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2240), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 题库() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2256), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 题库02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2264), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 题目之间增加空行() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2276), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 题目后答案挪到题干后() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2296), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 风景() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2320), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 飞鸟() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2328), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 飞鸟02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Resources2.StringTable.awr(2336), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
