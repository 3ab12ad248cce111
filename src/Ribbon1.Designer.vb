Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub BuildRibbonControls()
        Dim DialogBoxLauncher1 As Microsoft.Office.Tools.Ribbon.RibbonDialogLauncher = Me.Factory.CreateRibbonDialogLauncher
        Dim DialogBoxLauncher2 As Microsoft.Office.Tools.Ribbon.RibbonDialogLauncher = Me.Factory.CreateRibbonDialogLauncher
        Dim DialogBoxLauncher3 As Microsoft.Office.Tools.Ribbon.RibbonDialogLauncher = Me.Factory.CreateRibbonDialogLauncher
        Dim RibbonDropDownItem1 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem
        Dim RibbonDropDownItem2 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem
        Dim RibbonDropDownItem3 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem
        Dim RibbonDropDownItem4 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem
        Me.WordTab = Me.Factory.CreateRibbonTab
        Me.Group8 = Me.Factory.CreateRibbonGroup
        Me.查找替换 = Me.Factory.CreateRibbonButton
        Me.EditBox1 = Me.Factory.CreateRibbonEditBox
        Me.EditBox2 = Me.Factory.CreateRibbonEditBox
        Me.EditBox3 = Me.Factory.CreateRibbonEditBox
        Me.下一个一般 = Me.Factory.CreateRibbonButton
        Me.下一个通配 = Me.Factory.CreateRibbonButton
        Me.下一个正则 = Me.Factory.CreateRibbonButton
        Me.Group10 = Me.Factory.CreateRibbonGroup
        Me.Box1 = Me.Factory.CreateRibbonBox
        Me.fontsco = Me.Factory.CreateRibbonComboBox
        Me.ComboBox2 = Me.Factory.CreateRibbonComboBox
        Me.Box2 = Me.Factory.CreateRibbonBox
        Me.清除选定格式 = Me.Factory.CreateRibbonButton
        Me.页面边框底纹 = Me.Factory.CreateRibbonButton
        Me.插入图片 = Me.Factory.CreateRibbonButton
        Me.屏幕截图 = Me.Factory.CreateRibbonButton
        Me.绘制表格 = Me.Factory.CreateRibbonButton
        Me.样式管理器 = Me.Factory.CreateRibbonButton
        Me.文档解锁 = Me.Factory.CreateRibbonButton
        Me.Box3 = Me.Factory.CreateRibbonBox
        Me.插入 = Me.Factory.CreateRibbonMenu
        Me.插入表格 = Me.Factory.CreateRibbonButton
        Me.插入图表 = Me.Factory.CreateRibbonButton
        Me.插入批注 = Me.Factory.CreateRibbonButton
        Me.插入书签 = Me.Factory.CreateRibbonButton
        Me.其他符号 = Me.Factory.CreateRibbonButton
        Me.插入对象 = Me.Factory.CreateRibbonButton
        Me.插入word文档 = Me.Factory.CreateRibbonButton
        Me.插入编号 = Me.Factory.CreateRibbonButton
        Me.插入二维码 = Me.Factory.CreateRibbonButton
        Me.自定义水印 = Me.Factory.CreateRibbonButton
        Me.常用01 = Me.Factory.CreateRibbonMenu
        Me.插入域 = Me.Factory.CreateRibbonButton
        Me.目录设置 = Me.Factory.CreateRibbonButton
        Me.引文目录 = Me.Factory.CreateRibbonButton
        Me.表目录 = Me.Factory.CreateRibbonButton
        Me.插入索引 = Me.Factory.CreateRibbonButton
        Me.插入交叉引用 = Me.Factory.CreateRibbonButton
        Me.Menu3 = Me.Factory.CreateRibbonMenu
        Me.Xml映射窗格 = Me.Factory.CreateRibbonButton
        Me.VBE编辑器 = Me.Factory.CreateRibbonButton
        Me.Word加载项 = Me.Factory.CreateRibbonButton
        Me.COM加载项 = Me.Factory.CreateRibbonButton
        Me.常用02 = Me.Factory.CreateRibbonMenu
        Me.全角转为半角 = Me.Factory.CreateRibbonButton
        Me.分栏设置 = Me.Factory.CreateRibbonButton
        Me.字体宽度设置 = Me.Factory.CreateRibbonButton
        Me.显示所有符号 = Me.Factory.CreateRibbonToggleButton
        Me.Group2 = Me.Factory.CreateRibbonGroup
        Me.文档合并 = Me.Factory.CreateRibbonButton
        Me.文档分割 = Me.Factory.CreateRibbonButton
        Me.Word转图片 = Me.Factory.CreateRibbonButton
        Me.Word转PDF = Me.Factory.CreateRibbonButton
        Me.Group3 = Me.Factory.CreateRibbonGroup
        Me.PDF分割 = Me.Factory.CreateRibbonButton
        Me.Button2 = Me.Factory.CreateRibbonButton
        Me.加页码 = Me.Factory.CreateRibbonButton
        Me.Group4 = Me.Factory.CreateRibbonGroup
        Me.SplitButton1 = Me.Factory.CreateRibbonSplitButton
        Me.Word题目转PPT = Me.Factory.CreateRibbonButton
        Me.PPT选定段落出现随机动画 = Me.Factory.CreateRibbonButton
        Me.选项后空格变制表符 = Me.Factory.CreateRibbonButton
        Me.每个选项单独一行 = Me.Factory.CreateRibbonButton
        Me.B型题转A型题 = Me.Factory.CreateRibbonButton
        Me.Separator3 = Me.Factory.CreateRibbonSeparator
        Me.自定义答案序列 = Me.Factory.CreateRibbonButton
        Me.题目后面答案自动还原到题干后 = Me.Factory.CreateRibbonButton
        Me.选择题自动分行并加入制表符 = Me.Factory.CreateRibbonButton
        Me.选择题自动分行 = Me.Factory.CreateRibbonButton
        Me.Separator2 = Me.Factory.CreateRibbonSeparator
        Me.重复选项检查 = Me.Factory.CreateRibbonButton
        Me.选项次序不规范检查 = Me.Factory.CreateRibbonButton
        Me.重复题目检查 = Me.Factory.CreateRibbonMenu
        Me.本文档重复题目检查 = Me.Factory.CreateRibbonButton
        Me.两个试卷重复题目检查 = Me.Factory.CreateRibbonButton
        Me.题干选项缩进 = Me.Factory.CreateRibbonMenu
        Me.题干首行和悬挂缩进 = Me.Factory.CreateRibbonButton
        Me.填空题答案自动放到题目后面 = Me.Factory.CreateRibbonButton
        Me.题目之间增加空行 = Me.Factory.CreateRibbonButton
        Me.题干后答案存在判断 = Me.Factory.CreateRibbonButton
        Me.SplitButton4 = Me.Factory.CreateRibbonSplitButton
        Me.当前位置插入目录 = Me.Factory.CreateRibbonButton
        Me.当前位置插入上标 = Me.Factory.CreateRibbonButton
        Me.页边距快速调整 = Me.Factory.CreateRibbonButton
        Me.一级目录加粗 = Me.Factory.CreateRibbonButton
        Me.参考文献格式整理 = Me.Factory.CreateRibbonButton
        Me.快速定位目录位置 = Me.Factory.CreateRibbonButton
        Me.微克处理加空格 = Me.Factory.CreateRibbonButton
        Me.图表坐标轴 = Me.Factory.CreateRibbonSeparator
        Me.选区坐标轴黑粗 = Me.Factory.CreateRibbonButton
        Me.全文图表坐标轴黑粗 = Me.Factory.CreateRibbonButton
        Me.环绕表格转嵌入 = Me.Factory.CreateRibbonButton
        Me.按Txt列表读取word文档 = Me.Factory.CreateRibbonButton
        Me.SplitButton5 = Me.Factory.CreateRibbonSplitButton
        Me.页眉视图 = Me.Factory.CreateRibbonButton
        Me.分节符 = Me.Factory.CreateRibbonButton
        Me.分页符 = Me.Factory.CreateRibbonButton
        Me.删除空白页 = Me.Factory.CreateRibbonButton
        Me.页眉设置 = Me.Factory.CreateRibbonButton
        Me.删除页眉 = Me.Factory.CreateRibbonButton
        Me.删除页码 = Me.Factory.CreateRibbonButton
        Me.删除页眉页脚 = Me.Factory.CreateRibbonButton
        Me.页码重新开始于1 = Me.Factory.CreateRibbonButton
        Me.断开页眉页码联系 = Me.Factory.CreateRibbonButton
        Me.断开页眉联系 = Me.Factory.CreateRibbonButton
        Me.断开页码联系 = Me.Factory.CreateRibbonButton
        Me.页眉链接到前一节 = Me.Factory.CreateRibbonButton
        Me.页脚链接到前一节 = Me.Factory.CreateRibbonButton
        Me.阿拉伯格式页码 = Me.Factory.CreateRibbonButton
        Me.罗马格式页码 = Me.Factory.CreateRibbonButton
        Me.Button5 = Me.Factory.CreateRibbonButton
        Me.Group5 = Me.Factory.CreateRibbonGroup
        Me.SplitButton2 = Me.Factory.CreateRibbonSplitButton
        Me.Button15 = Me.Factory.CreateRibbonButton
        Me.Button14 = Me.Factory.CreateRibbonButton
        Me.选定段落首行缩进 = Me.Factory.CreateRibbonButton
        Me.自动编号替换为手动编号 = Me.Factory.CreateRibbonButton
        Me.大纲级别转标题 = Me.Factory.CreateRibbonButton
        Me.自动设置章节标题 = Me.Factory.CreateRibbonButton
        Me.换行符转为段落标记 = Me.Factory.CreateRibbonButton
        Me.去除段落首尾空格 = Me.Factory.CreateRibbonButton
        Me.尾部空格添加下划线 = Me.Factory.CreateRibbonButton
        Me.全文字体去除底色 = Me.Factory.CreateRibbonButton
        Me.全文去除域和超链接 = Me.Factory.CreateRibbonButton
        Me.西文换行 = Me.Factory.CreateRibbonButton
        Me.无空行粘贴 = Me.Factory.CreateRibbonButton
        Me.无格式粘贴及删除空行 = Me.Factory.CreateRibbonButton
        Me.清除格式 = Me.Factory.CreateRibbonButton
        Me.Button16 = Me.Factory.CreateRibbonButton
        Me.选定段落增加大写编号 = Me.Factory.CreateRibbonButton
        Me.当前位置插入seq域编号 = Me.Factory.CreateRibbonButton
        Me.当前位置插入seq域大写编号 = Me.Factory.CreateRibbonButton
        Me.Button8 = Me.Factory.CreateRibbonButton
        Me.Button6 = Me.Factory.CreateRibbonButton
        Me.自定义间距 = Me.Factory.CreateRibbonButton
        Me.段落间距减小 = Me.Factory.CreateRibbonButton
        Me.段落间距增加 = Me.Factory.CreateRibbonButton
        Me.字体提升 = Me.Factory.CreateRibbonButton
        Me.Button1 = Me.Factory.CreateRibbonButton
        Me.Button3 = Me.Factory.CreateRibbonButton
        Me.字体下降 = Me.Factory.CreateRibbonButton
        Me.Group9 = Me.Factory.CreateRibbonGroup
        Me.三线表 = Me.Factory.CreateRibbonSplitButton
        Me.全文三线表 = Me.Factory.CreateRibbonButton
        Me.嵌入表格转环绕 = Me.Factory.CreateRibbonButton
        Me.Button18 = Me.Factory.CreateRibbonButton
        Me.表格行列转置 = Me.Factory.CreateRibbonButton
        Me.Group6 = Me.Factory.CreateRibbonGroup
        Me.SplitButton3 = Me.Factory.CreateRibbonSplitButton
        Me.批量插入图片 = Me.Factory.CreateRibbonButton
        Me.全文图片自动调整宽度 = Me.Factory.CreateRibbonButton
        Me.图片亮度对比度调整 = Me.Factory.CreateRibbonButton
        Me.证件图片调整大小A4 = Me.Factory.CreateRibbonButton
        Me.批量设定选定区域图片宽度 = Me.Factory.CreateRibbonButton
        Me.Separator1 = Me.Factory.CreateRibbonSeparator
        Me.嵌入图片转环绕 = Me.Factory.CreateRibbonButton
        Me.图片提取 = Me.Factory.CreateRibbonButton
        Me.图片去除组合 = Me.Factory.CreateRibbonButton
        Me.浮动图像转嵌入 = Me.Factory.CreateRibbonButton
        Me.删除非图片图形元素 = Me.Factory.CreateRibbonButton
        Me.删除小图片 = Me.Factory.CreateRibbonButton
        Me.图片转PDF = Me.Factory.CreateRibbonButton
        Me.Button4 = Me.Factory.CreateRibbonButton
        Me.其他工具 = Me.Factory.CreateRibbonSplitButton
        Me.答案部分切换黑白色 = Me.Factory.CreateRibbonButton
        Me.Button19 = Me.Factory.CreateRibbonButton
        Me.Button20 = Me.Factory.CreateRibbonButton
        Me.Button22 = Me.Factory.CreateRibbonButton
        Me.Button25 = Me.Factory.CreateRibbonButton
        Me.Button24 = Me.Factory.CreateRibbonButton
        Me.Button23 = Me.Factory.CreateRibbonButton
        Me.Button21 = Me.Factory.CreateRibbonButton
        Me.Group7 = Me.Factory.CreateRibbonGroup
        Me.Gallery1 = Me.Factory.CreateRibbonGallery
        Me.Button9 = Me.Factory.CreateRibbonButton
        Me.Button10 = Me.Factory.CreateRibbonButton
        Me.Button11 = Me.Factory.CreateRibbonButton
        Me.Button12 = Me.Factory.CreateRibbonButton
        Me.Button13 = Me.Factory.CreateRibbonButton
        Me.SplitButton6 = Me.Factory.CreateRibbonSplitButton
        Me.Button7 = Me.Factory.CreateRibbonButton
        Me.Button17 = Me.Factory.CreateRibbonButton
        Me.Group1 = Me.Factory.CreateRibbonGroup
        Me.软件注册 = Me.Factory.CreateRibbonButton
        Me.WordTab.SuspendLayout()
        Me.Group8.SuspendLayout()
        Me.Group10.SuspendLayout()
        Me.Box1.SuspendLayout()
        Me.Box2.SuspendLayout()
        Me.Box3.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.Group3.SuspendLayout()
        Me.Group4.SuspendLayout()
        Me.Group5.SuspendLayout()
        Me.Group9.SuspendLayout()
        Me.Group6.SuspendLayout()
        Me.Group7.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WordTab
        '
        Me.WordTab.Groups.Add(Me.Group8)
        Me.WordTab.Groups.Add(Me.Group10)
        Me.WordTab.Groups.Add(Me.Group2)
        Me.WordTab.Groups.Add(Me.Group3)
        Me.WordTab.Groups.Add(Me.Group4)
        Me.WordTab.Groups.Add(Me.Group5)
        Me.WordTab.Groups.Add(Me.Group9)
        Me.WordTab.Groups.Add(Me.Group6)
        Me.WordTab.Groups.Add(Me.Group7)
        Me.WordTab.Groups.Add(Me.Group1)
        Me.WordTab.Label = Resources2.StringTable.GetString(12806)
        Me.WordTab.Name = Resources2.StringTable.GetString(18324)
        Me.WordTab.Position = Me.Factory.RibbonPosition.BeforeOfficeId(Resources2.StringTable.GetString(18344))
        '
        'Group8
        '
        Me.Group8.DialogLauncher = DialogBoxLauncher1
        Me.Group8.Items.Add(Me.查找替换)
        Me.Group8.Items.Add(Me.EditBox1)
        Me.Group8.Items.Add(Me.EditBox2)
        Me.Group8.Items.Add(Me.EditBox3)
        Me.Group8.Items.Add(Me.下一个一般)
        Me.Group8.Items.Add(Me.下一个通配)
        Me.Group8.Items.Add(Me.下一个正则)
        Me.Group8.Label = Resources2.StringTable.GetString(16976)
        Me.Group8.Name = Resources2.StringTable.GetString(18362)
        '
        '查找替换
        '
        Me.查找替换.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.查找替换.Image = Global.DocTools.Resources.ImageResources.tihuan
        Me.查找替换.Label = Resources2.StringTable.GetString(18378)
        Me.查找替换.Name = Resources2.StringTable.GetString(18394)
        Me.查找替换.ShowImage = True
        '
        'EditBox1
        '
        Me.EditBox1.Label = Resources2.StringTable.GetString(18406)
        Me.EditBox1.MaxLength = 100
        Me.EditBox1.Name = Resources2.StringTable.GetString(18418)
        Me.EditBox1.Text = Nothing
        '
        'EditBox2
        '
        Me.EditBox2.Label = Resources2.StringTable.GetString(18438)
        Me.EditBox2.MaxLength = 100
        Me.EditBox2.Name = Resources2.StringTable.GetString(18450)
        Me.EditBox2.Text = Nothing
        '
        'EditBox3
        '
        Me.EditBox3.Label = Resources2.StringTable.GetString(18470)
        Me.EditBox3.MaxLength = 100
        Me.EditBox3.Name = Resources2.StringTable.GetString(18482)
        Me.EditBox3.Text = Nothing
        '
        '下一个一般
        '
        Me.下一个一般.Label = Resources2.StringTable.GetString(17514)
        Me.下一个一般.Name = Resources2.StringTable.GetString(18502)
        '
        '下一个通配
        '
        Me.下一个通配.Label = Resources2.StringTable.GetString(17514)
        Me.下一个通配.Name = Resources2.StringTable.GetString(18516)
        '
        '下一个正则
        '
        Me.下一个正则.Label = Resources2.StringTable.GetString(17514)
        Me.下一个正则.Name = Resources2.StringTable.GetString(18530)
        '
        'Group10
        '
        Me.Group10.DialogLauncher = DialogBoxLauncher2
        Me.Group10.Items.Add(Me.Box1)
        Me.Group10.Items.Add(Me.Box2)
        Me.Group10.Items.Add(Me.Box3)
        Me.Group10.Label = Resources2.StringTable.GetString(18544)
        Me.Group10.Name = Resources2.StringTable.GetString(18552)
        '
        'Box1
        '
        Me.Box1.Items.Add(Me.fontsco)
        Me.Box1.Items.Add(Me.ComboBox2)
        Me.Box1.Name = Resources2.StringTable.GetString(18570)
        '
        'fontsco
        '
        Me.fontsco.Label = Resources2.StringTable.GetString(18582)
        Me.fontsco.Name = Resources2.StringTable.GetString(18590)
        Me.fontsco.ShowLabel = False
        Me.fontsco.Text = Nothing
        '
        'ComboBox2
        '
        Me.ComboBox2.Label = Resources2.StringTable.GetString(3758)
        Me.ComboBox2.MaxLength = 10
        Me.ComboBox2.Name = Resources2.StringTable.GetString(9762)
        Me.ComboBox2.ShowItemImage = False
        Me.ComboBox2.ShowLabel = False
        Me.ComboBox2.SizeString = Resources2.StringTable.GetString(18608)
        Me.ComboBox2.Text = Nothing
        '
        'Box2
        '
        Me.Box2.Items.Add(Me.清除选定格式)
        Me.Box2.Items.Add(Me.页面边框底纹)
        Me.Box2.Items.Add(Me.插入图片)
        Me.Box2.Items.Add(Me.屏幕截图)
        Me.Box2.Items.Add(Me.绘制表格)
        Me.Box2.Items.Add(Me.样式管理器)
        Me.Box2.Items.Add(Me.文档解锁)
        Me.Box2.Name = Resources2.StringTable.GetString(18616)
        '
        '清除选定格式
        '
        Me.清除选定格式.Label = Resources2.StringTable.GetString(18628)
        Me.清除选定格式.Name = Resources2.StringTable.GetString(18628)
        Me.清除选定格式.OfficeImageId = Resources2.StringTable.GetString(18644)
        Me.清除选定格式.ShowImage = True
        Me.清除选定格式.ShowLabel = False
        '
        '页面边框底纹
        '
        Me.页面边框底纹.Label = Resources2.StringTable.GetString(18678)
        Me.页面边框底纹.Name = Resources2.StringTable.GetString(18678)
        Me.页面边框底纹.OfficeImageId = Resources2.StringTable.GetString(18694)
        Me.页面边框底纹.ShowImage = True
        Me.页面边框底纹.ShowLabel = False
        '
        '插入图片
        '
        Me.插入图片.Label = Resources2.StringTable.GetString(18746)
        Me.插入图片.Name = Resources2.StringTable.GetString(18746)
        Me.插入图片.OfficeImageId = Resources2.StringTable.GetString(18758)
        Me.插入图片.ShowImage = True
        Me.插入图片.ShowLabel = False
        '
        '屏幕截图
        '
        Me.屏幕截图.Label = Resources2.StringTable.GetString(18804)
        Me.屏幕截图.Name = Resources2.StringTable.GetString(18804)
        Me.屏幕截图.OfficeImageId = Resources2.StringTable.GetString(18816)
        Me.屏幕截图.ShowImage = True
        Me.屏幕截图.ShowLabel = False
        '
        '绘制表格
        '
        Me.绘制表格.Label = Resources2.StringTable.GetString(18848)
        Me.绘制表格.Name = Resources2.StringTable.GetString(18848)
        Me.绘制表格.OfficeImageId = Resources2.StringTable.GetString(18860)
        Me.绘制表格.ShowImage = True
        Me.绘制表格.ShowLabel = False
        '
        '样式管理器
        '
        Me.样式管理器.Label = Resources2.StringTable.GetString(18892)
        Me.样式管理器.Name = Resources2.StringTable.GetString(18892)
        Me.样式管理器.OfficeImageId = Resources2.StringTable.GetString(18906)
        Me.样式管理器.ShowImage = True
        Me.样式管理器.ShowLabel = False
        '
        '文档解锁
        '
        Me.文档解锁.Image = Global.DocTools.Resources.ImageResources.unlock
        Me.文档解锁.Label = Resources2.StringTable.GetString(18930)
        Me.文档解锁.Name = Resources2.StringTable.GetString(18930)
        Me.文档解锁.ShowImage = True
        Me.文档解锁.ShowLabel = False
        '
        'Box3
        '
        Me.Box3.Items.Add(Me.插入)
        Me.Box3.Items.Add(Me.常用01)
        Me.Box3.Items.Add(Me.Menu3)
        Me.Box3.Items.Add(Me.常用02)
        Me.Box3.Items.Add(Me.显示所有符号)
        Me.Box3.Name = Resources2.StringTable.GetString(18942)
        '
        '插入
        '
        Me.插入.Image = Global.DocTools.Resources.ImageResources.插入
        Me.插入.Items.Add(Me.插入表格)
        Me.插入.Items.Add(Me.插入图表)
        Me.插入.Items.Add(Me.插入批注)
        Me.插入.Items.Add(Me.插入书签)
        Me.插入.Items.Add(Me.其他符号)
        Me.插入.Items.Add(Me.插入对象)
        Me.插入.Items.Add(Me.插入word文档)
        Me.插入.Items.Add(Me.插入编号)
        Me.插入.Items.Add(Me.插入二维码)
        Me.插入.Items.Add(Me.自定义水印)
        Me.插入.Label = Resources2.StringTable.GetString(18954)
        Me.插入.Name = Resources2.StringTable.GetString(1526)
        Me.插入.ShowImage = True
        Me.插入.ShowLabel = False
        '
        '插入表格
        '
        Me.插入表格.Label = Resources2.StringTable.GetString(18968)
        Me.插入表格.Name = Resources2.StringTable.GetString(18968)
        Me.插入表格.OfficeImageId = Resources2.StringTable.GetString(18980)
        Me.插入表格.ShowImage = True
        '
        '插入图表
        '
        Me.插入图表.Label = Resources2.StringTable.GetString(19026)
        Me.插入图表.Name = Resources2.StringTable.GetString(19026)
        Me.插入图表.OfficeImageId = Resources2.StringTable.GetString(19038)
        Me.插入图表.ShowImage = True
        '
        '插入批注
        '
        Me.插入批注.Label = Resources2.StringTable.GetString(19064)
        Me.插入批注.Name = Resources2.StringTable.GetString(19064)
        Me.插入批注.OfficeImageId = Resources2.StringTable.GetString(19076)
        Me.插入批注.ShowImage = True
        '
        '插入书签
        '
        Me.插入书签.Label = Resources2.StringTable.GetString(19112)
        Me.插入书签.Name = Resources2.StringTable.GetString(19112)
        Me.插入书签.OfficeImageId = Resources2.StringTable.GetString(19124)
        Me.插入书签.ShowImage = True
        '
        '其他符号
        '
        Me.其他符号.Label = Resources2.StringTable.GetString(19156)
        Me.其他符号.Name = Resources2.StringTable.GetString(19156)
        Me.其他符号.OfficeImageId = Resources2.StringTable.GetString(19168)
        Me.其他符号.ShowImage = True
        '
        '插入对象
        '
        Me.插入对象.Label = Resources2.StringTable.GetString(19198)
        Me.插入对象.Name = Resources2.StringTable.GetString(19214)
        Me.插入对象.OfficeImageId = Resources2.StringTable.GetString(19226)
        Me.插入对象.ShowImage = True
        '
        '插入word文档
        '
        Me.插入word文档.Label = Resources2.StringTable.GetString(19268)
        Me.插入word文档.Name = Resources2.StringTable.GetString(19268)
        Me.插入word文档.OfficeImageId = Resources2.StringTable.GetString(19288)
        Me.插入word文档.ShowImage = True
        '
        '插入编号
        '
        Me.插入编号.Label = Resources2.StringTable.GetString(19328)
        Me.插入编号.Name = Resources2.StringTable.GetString(19328)
        Me.插入编号.OfficeImageId = Resources2.StringTable.GetString(19340)
        Me.插入编号.ShowImage = True
        '
        '插入二维码
        '
        Me.插入二维码.Label = Resources2.StringTable.GetString(19386)
        Me.插入二维码.Name = Resources2.StringTable.GetString(19386)
        Me.插入二维码.OfficeImageId = Resources2.StringTable.GetString(19400)
        Me.插入二维码.ShowImage = True
        '
        '自定义水印
        '
        Me.自定义水印.Label = Resources2.StringTable.GetString(19430)
        Me.自定义水印.Name = Resources2.StringTable.GetString(19430)
        Me.自定义水印.OfficeImageId = Resources2.StringTable.GetString(19444)
        Me.自定义水印.ShowImage = True
        '
        '常用01
        '
        Me.常用01.Image = Global.DocTools.Resources.ImageResources.常用01
        Me.常用01.Items.Add(Me.插入域)
        Me.常用01.Items.Add(Me.目录设置)
        Me.常用01.Items.Add(Me.引文目录)
        Me.常用01.Items.Add(Me.表目录)
        Me.常用01.Items.Add(Me.插入索引)
        Me.常用01.Items.Add(Me.插入交叉引用)
        Me.常用01.Label = Resources2.StringTable.GetString(18954)
        Me.常用01.Name = Resources2.StringTable.GetString(1308)
        Me.常用01.ShowImage = True
        Me.常用01.ShowLabel = False
        '
        '插入域
        '
        Me.插入域.Label = Resources2.StringTable.GetString(19490)
        Me.插入域.Name = Resources2.StringTable.GetString(19490)
        Me.插入域.OfficeImageId = Resources2.StringTable.GetString(19500)
        Me.插入域.ShowImage = True
        '
        '目录设置
        '
        Me.目录设置.Label = Resources2.StringTable.GetString(19526)
        Me.目录设置.Name = Resources2.StringTable.GetString(19526)
        Me.目录设置.OfficeImageId = Resources2.StringTable.GetString(19538)
        Me.目录设置.ShowImage = True
        '
        '引文目录
        '
        Me.引文目录.Label = Resources2.StringTable.GetString(19584)
        Me.引文目录.Name = Resources2.StringTable.GetString(19584)
        Me.引文目录.OfficeImageId = Resources2.StringTable.GetString(19596)
        Me.引文目录.ShowImage = True
        '
        '表目录
        '
        Me.表目录.Label = Resources2.StringTable.GetString(19648)
        Me.表目录.Name = Resources2.StringTable.GetString(19662)
        Me.表目录.OfficeImageId = Resources2.StringTable.GetString(19672)
        Me.表目录.ShowImage = True
        '
        '插入索引
        '
        Me.插入索引.Label = Resources2.StringTable.GetString(19716)
        Me.插入索引.Name = Resources2.StringTable.GetString(19716)
        Me.插入索引.OfficeImageId = Resources2.StringTable.GetString(19728)
        Me.插入索引.ShowImage = True
        '
        '插入交叉引用
        '
        Me.插入交叉引用.Label = Resources2.StringTable.GetString(19754)
        Me.插入交叉引用.Name = Resources2.StringTable.GetString(19754)
        Me.插入交叉引用.OfficeImageId = Resources2.StringTable.GetString(19770)
        Me.插入交叉引用.ShowImage = True
        '
        'Menu3
        '
        Me.Menu3.Image = Global.DocTools.Resources.ImageResources.常用02
        Me.Menu3.Items.Add(Me.Xml映射窗格)
        Me.Menu3.Items.Add(Me.VBE编辑器)
        Me.Menu3.Items.Add(Me.Word加载项)
        Me.Menu3.Items.Add(Me.COM加载项)
        Me.Menu3.Label = Resources2.StringTable.GetString(18954)
        Me.Menu3.Name = Resources2.StringTable.GetString(18954)
        Me.Menu3.ShowImage = True
        Me.Menu3.ShowLabel = False
        '
        'Xml映射窗格
        '
        Me.Xml映射窗格.Label = Resources2.StringTable.GetString(19814)
        Me.Xml映射窗格.Name = Resources2.StringTable.GetString(19814)
        Me.Xml映射窗格.OfficeImageId = Resources2.StringTable.GetString(19832)
        Me.Xml映射窗格.ShowImage = True
        '
        'VBE编辑器
        '
        Me.VBE编辑器.Label = Resources2.StringTable.GetString(19876)
        Me.VBE编辑器.Name = Resources2.StringTable.GetString(19876)
        Me.VBE编辑器.OfficeImageId = Resources2.StringTable.GetString(19892)
        Me.VBE编辑器.ShowImage = True
        '
        'Word加载项
        '
        Me.Word加载项.Label = Resources2.StringTable.GetString(19918)
        Me.Word加载项.Name = Resources2.StringTable.GetString(19918)
        Me.Word加载项.OfficeImageId = Resources2.StringTable.GetString(19936)
        Me.Word加载项.ShowImage = True
        '
        'COM加载项
        '
        Me.COM加载项.Label = Resources2.StringTable.GetString(19964)
        Me.COM加载项.Name = Resources2.StringTable.GetString(19964)
        Me.COM加载项.OfficeImageId = Resources2.StringTable.GetString(19980)
        Me.COM加载项.ShowImage = True
        '
        '常用02
        '
        Me.常用02.Image = Global.DocTools.Resources.ImageResources.常用03
        Me.常用02.Items.Add(Me.全角转为半角)
        Me.常用02.Items.Add(Me.分栏设置)
        Me.常用02.Items.Add(Me.字体宽度设置)
        Me.常用02.Label = Resources2.StringTable.GetString(18954)
        Me.常用02.Name = Resources2.StringTable.GetString(1320)
        Me.常用02.ShowImage = True
        Me.常用02.ShowLabel = False
        '
        '全角转为半角
        '
        Me.全角转为半角.Label = Resources2.StringTable.GetString(20014)
        Me.全角转为半角.Name = Resources2.StringTable.GetString(20028)
        Me.全角转为半角.ShowImage = True
        '
        '分栏设置
        '
        Me.分栏设置.Label = Resources2.StringTable.GetString(20044)
        Me.分栏设置.Name = Resources2.StringTable.GetString(20044)
        Me.分栏设置.OfficeImageId = Resources2.StringTable.GetString(20056)
        Me.分栏设置.ShowImage = True
        '
        '字体宽度设置
        '
        Me.字体宽度设置.Label = Resources2.StringTable.GetString(20086)
        Me.字体宽度设置.Name = Resources2.StringTable.GetString(20106)
        Me.字体宽度设置.OfficeImageId = Resources2.StringTable.GetString(20122)
        Me.字体宽度设置.ShowImage = True
        '
        '显示所有符号
        '
        Me.显示所有符号.Label = Resources2.StringTable.GetString(20162)
        Me.显示所有符号.Name = Resources2.StringTable.GetString(20162)
        Me.显示所有符号.OfficeImageId = Resources2.StringTable.GetString(20178)
        Me.显示所有符号.ShowImage = True
        Me.显示所有符号.ShowLabel = False
        '
        'Group2
        '
        Me.Group2.Items.Add(Me.文档合并)
        Me.Group2.Items.Add(Me.文档分割)
        Me.Group2.Items.Add(Me.Word转图片)
        Me.Group2.Items.Add(Me.Word转PDF)
        Me.Group2.Label = Resources2.StringTable.GetString(20224)
        Me.Group2.Name = Resources2.StringTable.GetString(20236)
        '
        '文档合并
        '
        Me.文档合并.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.文档合并.Image = Global.DocTools.Resources.ImageResources.文档合并
        Me.文档合并.Label = Resources2.StringTable.GetString(1566)
        Me.文档合并.Name = Resources2.StringTable.GetString(1566)
        Me.文档合并.ShowImage = True
        '
        '文档分割
        '
        Me.文档分割.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.文档分割.Image = Global.DocTools.Resources.ImageResources.文档分割
        Me.文档分割.Label = Resources2.StringTable.GetString(1554)
        Me.文档分割.Name = Resources2.StringTable.GetString(1554)
        Me.文档分割.ShowImage = True
        '
        'Word转图片
        '
        Me.Word转图片.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Word转图片.Image = Global.DocTools.Resources.ImageResources.文档转图片
        Me.Word转图片.Label = Resources2.StringTable.GetString(1578)
        Me.Word转图片.Name = Resources2.StringTable.GetString(20252)
        Me.Word转图片.ShowImage = True

        '
        'Word转PDF
        '
        Me.Word转PDF.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Word转PDF.Image = Global.DocTools.Resources.ImageResources._360截图202011092218173911
        Me.Word转PDF.Label = Resources2.StringTable.GetString(5248)
        Me.Word转PDF.Name = Resources2.StringTable.GetString(5248)
        Me.Word转PDF.ShowImage = True

        '
        'Group3
        '
        Me.Group3.DialogLauncher = DialogBoxLauncher3
        Me.Group3.Items.Add(Me.PDF分割)
        Me.Group3.Items.Add(Me.Button2)
        Me.Group3.Items.Add(Me.加页码)
        Me.Group3.Label = Resources2.StringTable.GetString(20270)
        Me.Group3.Name = Resources2.StringTable.GetString(20284)
        '
        'PDF分割
        '
        Me.PDF分割.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.PDF分割.Image = Global.DocTools.Resources.ImageResources.分割
        Me.PDF分割.Label = Resources2.StringTable.GetString(20300)
        Me.PDF分割.Name = Resources2.StringTable.GetString(20300)
        Me.PDF分割.ShowImage = True
        '
        'Button2
        '
        Me.Button2.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button2.Image = Global.DocTools.Resources.ImageResources.ADD
        Me.Button2.Label = Resources2.StringTable.GetString(20314)
        Me.Button2.Name = Resources2.StringTable.GetString(9872)
        Me.Button2.ShowImage = True
        '
        '加页码
        '
        Me.加页码.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.加页码.Image = Global.DocTools.Resources.ImageResources.page
        Me.加页码.Label = Resources2.StringTable.GetString(6202)
        Me.加页码.Name = Resources2.StringTable.GetString(20328)
        Me.加页码.ShowImage = True
        '
        'Group4
        '
        Me.Group4.Items.Add(Me.SplitButton1)
        Me.Group4.Items.Add(Me.SplitButton4)
        Me.Group4.Items.Add(Me.SplitButton5)
        Me.Group4.Items.Add(Me.Button5)
        Me.Group4.Label = Resources2.StringTable.GetString(2256)
        Me.Group4.Name = Resources2.StringTable.GetString(20338)
        '
        'SplitButton1
        '
        Me.SplitButton1.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton1.Image = Global.DocTools.Resources.ImageResources.题库
        Me.SplitButton1.Items.Add(Me.Word题目转PPT)
        Me.SplitButton1.Items.Add(Me.PPT选定段落出现随机动画)
        Me.SplitButton1.Items.Add(Me.选项后空格变制表符)
        Me.SplitButton1.Items.Add(Me.每个选项单独一行)
        Me.SplitButton1.Items.Add(Me.B型题转A型题)
        Me.SplitButton1.Items.Add(Me.Separator3)
        Me.SplitButton1.Items.Add(Me.自定义答案序列)
        Me.SplitButton1.Items.Add(Me.题目后面答案自动还原到题干后)
        Me.SplitButton1.Items.Add(Me.选择题自动分行并加入制表符)
        Me.SplitButton1.Items.Add(Me.选择题自动分行)
        Me.SplitButton1.Items.Add(Me.Separator2)
        Me.SplitButton1.Items.Add(Me.重复选项检查)
        Me.SplitButton1.Items.Add(Me.选项次序不规范检查)
        Me.SplitButton1.Items.Add(Me.重复题目检查)
        Me.SplitButton1.Items.Add(Me.题干选项缩进)
        Me.SplitButton1.Items.Add(Me.填空题答案自动放到题目后面)
        Me.SplitButton1.Items.Add(Me.题目之间增加空行)
        Me.SplitButton1.Items.Add(Me.题干后答案存在判断)
        Me.SplitButton1.Label = Resources2.StringTable.GetString(20354)
        Me.SplitButton1.Name = Resources2.StringTable.GetString(20366)
        '
        'Word题目转PPT
        '
        Me.Word题目转PPT.Image = Global.DocTools.Resources.ImageResources.word通ppt
        Me.Word题目转PPT.Label = Resources2.StringTable.GetString(20394)
        Me.Word题目转PPT.Name = Resources2.StringTable.GetString(20418)
        Me.Word题目转PPT.ShowImage = True
        '
        'PPT选定段落出现随机动画
        '
        Me.PPT选定段落出现随机动画.Image = Global.DocTools.Resources.ImageResources.动画
        Me.PPT选定段落出现随机动画.Label = Resources2.StringTable.GetString(20442)
        Me.PPT选定段落出现随机动画.Name = Resources2.StringTable.GetString(20442)
        Me.PPT选定段落出现随机动画.ShowImage = True
        '
        '选项后空格变制表符
        '
        Me.选项后空格变制表符.Image = Global.DocTools.Resources.ImageResources.选项01
        Me.选项后空格变制表符.Label = Resources2.StringTable.GetString(20472)
        Me.选项后空格变制表符.Name = Resources2.StringTable.GetString(20472)
        Me.选项后空格变制表符.ShowImage = True
        '
        '每个选项单独一行
        '
        Me.每个选项单独一行.Image = Global.DocTools.Resources.ImageResources.单独一行
        Me.每个选项单独一行.Label = Resources2.StringTable.GetString(20494)
        Me.每个选项单独一行.Name = Resources2.StringTable.GetString(20494)
        Me.每个选项单独一行.ShowImage = True
        '
        'B型题转A型题
        '
        Me.B型题转A型题.Image = Global.DocTools.Resources.ImageResources.B型题转A型题
        Me.B型题转A型题.Label = Resources2.StringTable.GetString(278)
        Me.B型题转A型题.Name = Resources2.StringTable.GetString(278)
        Me.B型题转A型题.ShowImage = True
        '
        'Separator3
        '
        Me.Separator3.Name = Resources2.StringTable.GetString(20514)
        Me.Separator3.Title = Resources2.StringTable.GetString(20538)
        '
        '自定义答案序列
        '
        Me.自定义答案序列.Image = Global.DocTools.Resources.ImageResources.自定义答案序列
        Me.自定义答案序列.Label = Resources2.StringTable.GetString(1844)
        Me.自定义答案序列.Name = Resources2.StringTable.GetString(1844)
        Me.自定义答案序列.ShowImage = True
        '
        '题目后面答案自动还原到题干后
        '
        Me.题目后面答案自动还原到题干后.Image = Global.DocTools.Resources.ImageResources.题目后答案挪到题干后
        Me.题目后面答案自动还原到题干后.Label = Resources2.StringTable.GetString(20554)
        Me.题目后面答案自动还原到题干后.Name = Resources2.StringTable.GetString(20554)
        Me.题目后面答案自动还原到题干后.ShowImage = True
        '
        '选择题自动分行并加入制表符
        '
        Me.选择题自动分行并加入制表符.Image = Global.DocTools.Resources.ImageResources.选择题自动分行01
        Me.选择题自动分行并加入制表符.Label = Resources2.StringTable.GetString(20586)
        Me.选择题自动分行并加入制表符.Name = Resources2.StringTable.GetString(20586)
        Me.选择题自动分行并加入制表符.ShowImage = True
        '
        '选择题自动分行
        '
        Me.选择题自动分行.Image = Global.DocTools.Resources.ImageResources.选择题自动分行02
        Me.选择题自动分行.Label = Resources2.StringTable.GetString(20616)
        Me.选择题自动分行.Name = Resources2.StringTable.GetString(20642)
        Me.选择题自动分行.ShowImage = True
        '
        'Separator2
        '
        Me.Separator2.Name = Resources2.StringTable.GetString(20660)
        Me.Separator2.Title = Resources2.StringTable.GetString(20684)
        '
        '重复选项检查
        '
        Me.重复选项检查.Image = Global.DocTools.Resources.ImageResources.重复选项检查
        Me.重复选项检查.Label = Resources2.StringTable.GetString(2086)
        Me.重复选项检查.Name = Resources2.StringTable.GetString(2086)
        Me.重复选项检查.ShowImage = True
        '
        '选项次序不规范检查
        '
        Me.选项次序不规范检查.Image = Global.DocTools.Resources.ImageResources.选项次序不规范检查
        Me.选项次序不规范检查.Label = Resources2.StringTable.GetString(2050)
        Me.选项次序不规范检查.Name = Resources2.StringTable.GetString(2050)
        Me.选项次序不规范检查.ShowImage = True
        '
        '重复题目检查
        '
        Me.重复题目检查.Image = Global.DocTools.Resources.ImageResources.快速定位目录
        Me.重复题目检查.Items.Add(Me.本文档重复题目检查)
        Me.重复题目检查.Items.Add(Me.两个试卷重复题目检查)
        Me.重复题目检查.Label = Resources2.StringTable.GetString(20696)
        Me.重复题目检查.Name = Resources2.StringTable.GetString(20696)
        Me.重复题目检查.OfficeImageId = Resources2.StringTable.GetString(20712)
        Me.重复题目检查.ShowImage = True
        '
        '本文档重复题目检查
        '
        Me.本文档重复题目检查.Label = Resources2.StringTable.GetString(20734)
        Me.本文档重复题目检查.Name = Resources2.StringTable.GetString(20760)
        Me.本文档重复题目检查.OfficeImageId = Resources2.StringTable.GetString(20712)
        Me.本文档重复题目检查.ShowImage = True
        '
        '两个试卷重复题目检查
        '
        Me.两个试卷重复题目检查.Label = Resources2.StringTable.GetString(20782)
        Me.两个试卷重复题目检查.Name = Resources2.StringTable.GetString(20782)
        Me.两个试卷重复题目检查.OfficeImageId = Resources2.StringTable.GetString(20712)
        Me.两个试卷重复题目检查.ShowImage = True
        '
        '题干选项缩进
        '
        Me.题干选项缩进.Image = Global.DocTools.Resources.ImageResources.题干选项缩进
        Me.题干选项缩进.Items.Add(Me.题干首行和悬挂缩进)
        Me.题干选项缩进.Label = Resources2.StringTable.GetString(2240)
        Me.题干选项缩进.Name = Resources2.StringTable.GetString(2240)
        Me.题干选项缩进.ShowImage = True
        '
        '题干首行和悬挂缩进
        '
        Me.题干首行和悬挂缩进.Description = Resources2.StringTable.GetString(20806)
        Me.题干首行和悬挂缩进.Label = Resources2.StringTable.GetString(20846)
        Me.题干首行和悬挂缩进.Name = Resources2.StringTable.GetString(20884)
        Me.题干首行和悬挂缩进.ScreenTip = Resources2.StringTable.GetString(20906)
        Me.题干首行和悬挂缩进.ShowImage = True
        Me.题干首行和悬挂缩进.SuperTip = Resources2.StringTable.GetString(20952)
        '
        '填空题答案自动放到题目后面
        '
        Me.填空题答案自动放到题目后面.Image = Global.DocTools.Resources.ImageResources.题目后答案挪到题干后
        Me.填空题答案自动放到题目后面.Label = Resources2.StringTable.GetString(20998)
        Me.填空题答案自动放到题目后面.Name = Resources2.StringTable.GetString(20998)
        Me.填空题答案自动放到题目后面.ShowImage = True
        '
        '题目之间增加空行
        '
        Me.题目之间增加空行.Image = Global.DocTools.Resources.ImageResources.题目之间增加空行
        Me.题目之间增加空行.Label = Resources2.StringTable.GetString(2276)
        Me.题目之间增加空行.Name = Resources2.StringTable.GetString(2276)
        Me.题目之间增加空行.ShowImage = True
        '
        '题干后答案存在判断
        '
        Me.题干后答案存在判断.Image = Global.DocTools.Resources.ImageResources.题干后答案存在判断
        Me.题干后答案存在判断.Label = Resources2.StringTable.GetString(2218)
        Me.题干后答案存在判断.Name = Resources2.StringTable.GetString(2218)
        Me.题干后答案存在判断.ShowImage = True
        '
        'SplitButton4
        '
        Me.SplitButton4.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton4.Image = Global.DocTools.Resources.ImageResources.论文常用
        Me.SplitButton4.Items.Add(Me.当前位置插入目录)
        Me.SplitButton4.Items.Add(Me.当前位置插入上标)
        Me.SplitButton4.Items.Add(Me.页边距快速调整)
        Me.SplitButton4.Items.Add(Me.一级目录加粗)
        Me.SplitButton4.Items.Add(Me.参考文献格式整理)
        Me.SplitButton4.Items.Add(Me.快速定位目录位置)
        Me.SplitButton4.Items.Add(Me.微克处理加空格)
        Me.SplitButton4.Items.Add(Me.图表坐标轴)
        Me.SplitButton4.Items.Add(Me.选区坐标轴黑粗)
        Me.SplitButton4.Items.Add(Me.全文图表坐标轴黑粗)
        Me.SplitButton4.Items.Add(Me.环绕表格转嵌入)
        Me.SplitButton4.Items.Add(Me.按Txt列表读取word文档)
        Me.SplitButton4.Label = Resources2.StringTable.GetString(1906)
        Me.SplitButton4.Name = Resources2.StringTable.GetString(21028)
        '
        '当前位置插入目录
        '
        Me.当前位置插入目录.Image = Global.DocTools.Resources.ImageResources.当前位置插入目录
        Me.当前位置插入目录.Label = Resources2.StringTable.GetString(1396)
        Me.当前位置插入目录.Name = Resources2.StringTable.GetString(1396)
        Me.当前位置插入目录.ShowImage = True
        '
        '当前位置插入上标
        '
        Me.当前位置插入上标.Image = Global.DocTools.Resources.ImageResources.上标
        Me.当前位置插入上标.Label = Resources2.StringTable.GetString(21056)
        Me.当前位置插入上标.Name = Resources2.StringTable.GetString(21056)
        Me.当前位置插入上标.ShowImage = True
        '
        '页边距快速调整
        '
        Me.页边距快速调整.Image = Global.DocTools.Resources.ImageResources.页边距调整
        Me.页边距快速调整.Label = Resources2.StringTable.GetString(21076)
        Me.页边距快速调整.Name = Resources2.StringTable.GetString(21076)
        Me.页边距快速调整.ShowImage = True
        '
        '一级目录加粗
        '
        Me.一级目录加粗.Image = Global.DocTools.Resources.ImageResources.一级目录加粗
        Me.一级目录加粗.Label = Resources2.StringTable.GetString(810)
        Me.一级目录加粗.Name = Resources2.StringTable.GetString(810)
        Me.一级目录加粗.ShowImage = True
        '
        '参考文献格式整理
        '
        Me.参考文献格式整理.Image = Global.DocTools.Resources.ImageResources.参考文献格式
        Me.参考文献格式整理.Label = Resources2.StringTable.GetString(21094)
        Me.参考文献格式整理.Name = Resources2.StringTable.GetString(21094)
        Me.参考文献格式整理.ShowImage = True
        '
        '快速定位目录位置
        '
        Me.快速定位目录位置.Image = Global.DocTools.Resources.ImageResources.快速定位目录
        Me.快速定位目录位置.Label = Resources2.StringTable.GetString(21114)
        Me.快速定位目录位置.Name = Resources2.StringTable.GetString(21114)
        Me.快速定位目录位置.ShowImage = True
        '
        '微克处理加空格
        '
        Me.微克处理加空格.Image = Global.DocTools.Resources.ImageResources.微克
        Me.微克处理加空格.Label = Resources2.StringTable.GetString(21134)
        Me.微克处理加空格.Name = Resources2.StringTable.GetString(21134)
        Me.微克处理加空格.ShowImage = True
        '
        '图表坐标轴
        '
        Me.图表坐标轴.Name = Resources2.StringTable.GetString(21152)
        Me.图表坐标轴.Title = Resources2.StringTable.GetString(21152)
        '
        '选区坐标轴黑粗
        '
        Me.选区坐标轴黑粗.Image = Global.DocTools.Resources.ImageResources.xuanqu
        Me.选区坐标轴黑粗.Label = Resources2.StringTable.GetString(21166)
        Me.选区坐标轴黑粗.Name = Resources2.StringTable.GetString(21188)
        Me.选区坐标轴黑粗.ShowImage = True
        '
        '全文图表坐标轴黑粗
        '
        Me.全文图表坐标轴黑粗.Image = Global.DocTools.Resources.ImageResources.quanwen
        Me.全文图表坐标轴黑粗.Label = Resources2.StringTable.GetString(21206)
        Me.全文图表坐标轴黑粗.Name = Resources2.StringTable.GetString(21228)
        Me.全文图表坐标轴黑粗.ShowImage = True
        '
        '环绕表格转嵌入
        '
        Me.环绕表格转嵌入.Image = Global.DocTools.Resources.ImageResources.嵌入转环绕
        Me.环绕表格转嵌入.Label = Resources2.StringTable.GetString(21250)
        Me.环绕表格转嵌入.Name = Resources2.StringTable.GetString(21250)
        Me.环绕表格转嵌入.ShowImage = True
        '
        '按Txt列表读取word文档
        '
        Me.按Txt列表读取word文档.Image = Global.DocTools.Resources.ImageResources.txt
        Me.按Txt列表读取word文档.Label = Resources2.StringTable.GetString(3844)
        Me.按Txt列表读取word文档.Name = Resources2.StringTable.GetString(3844)
        Me.按Txt列表读取word文档.ShowImage = True
        '
        'SplitButton5
        '
        Me.SplitButton5.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton5.Image = Global.DocTools.Resources.ImageResources.页眉页码
        Me.SplitButton5.Items.Add(Me.页眉视图)
        Me.SplitButton5.Items.Add(Me.分节符)
        Me.SplitButton5.Items.Add(Me.分页符)
        Me.SplitButton5.Items.Add(Me.删除空白页)
        Me.SplitButton5.Items.Add(Me.页眉设置)
        Me.SplitButton5.Items.Add(Me.删除页眉)
        Me.SplitButton5.Items.Add(Me.删除页码)
        Me.SplitButton5.Items.Add(Me.删除页眉页脚)
        Me.SplitButton5.Items.Add(Me.页码重新开始于1)
        Me.SplitButton5.Items.Add(Me.断开页眉页码联系)
        Me.SplitButton5.Items.Add(Me.断开页眉联系)
        Me.SplitButton5.Items.Add(Me.断开页码联系)
        Me.SplitButton5.Items.Add(Me.页眉链接到前一节)
        Me.SplitButton5.Items.Add(Me.页脚链接到前一节)
        Me.SplitButton5.Items.Add(Me.阿拉伯格式页码)
        Me.SplitButton5.Items.Add(Me.罗马格式页码)
        Me.SplitButton5.Label = Resources2.StringTable.GetString(2164)
        Me.SplitButton5.Name = Resources2.StringTable.GetString(21268)
        '
        '页眉视图
        '
        Me.页眉视图.Image = Global.DocTools.Resources.ImageResources.页眉视图
        Me.页眉视图.Label = Resources2.StringTable.GetString(2140)
        Me.页眉视图.Name = Resources2.StringTable.GetString(2140)
        Me.页眉视图.ShowImage = True
        '
        '分节符
        '
        Me.分节符.Image = Global.DocTools.Resources.ImageResources.分节符
        Me.分节符.Label = Resources2.StringTable.GetString(21296)
        Me.分节符.Name = Resources2.StringTable.GetString(918)
        Me.分节符.ShowImage = True
        '
        '分页符
        '
        Me.分页符.Image = Global.DocTools.Resources.ImageResources.分页符
        Me.分页符.Label = Resources2.StringTable.GetString(21310)
        Me.分页符.Name = Resources2.StringTable.GetString(928)
        Me.分页符.ShowImage = True
        '
        '删除空白页
        '
        Me.删除空白页.Label = Resources2.StringTable.GetString(21324)
        Me.删除空白页.Name = Resources2.StringTable.GetString(21324)
        Me.删除空白页.ShowImage = True
        '
        '页眉设置
        '
        Me.页眉设置.Image = Global.DocTools.Resources.ImageResources.设置页眉
        Me.页眉设置.Label = Resources2.StringTable.GetString(21338)
        Me.页眉设置.Name = Resources2.StringTable.GetString(21338)
        Me.页眉设置.ShowImage = True
        '
        '删除页眉
        '
        Me.删除页眉.Image = Global.DocTools.Resources.ImageResources.删除页眉
        Me.删除页眉.Label = Resources2.StringTable.GetString(21350)
        Me.删除页眉.Name = Resources2.StringTable.GetString(1008)
        Me.删除页眉.ShowImage = True
        '
        '删除页码
        '
        Me.删除页码.Image = Global.DocTools.Resources.ImageResources.删除页码
        Me.删除页码.Label = Resources2.StringTable.GetString(21368)
        Me.删除页码.Name = Resources2.StringTable.GetString(1036)
        Me.删除页码.ShowImage = True
        '
        '删除页眉页脚
        '
        Me.删除页眉页脚.Image = Global.DocTools.Resources.ImageResources.删除页眉页脚
        Me.删除页眉页脚.Label = Resources2.StringTable.GetString(1020)
        Me.删除页眉页脚.Name = Resources2.StringTable.GetString(1020)
        Me.删除页眉页脚.ShowImage = True
        '
        '页码重新开始于1
        '
        Me.页码重新开始于1.Image = Global.DocTools.Resources.ImageResources.页码重新开始
        Me.页码重新开始于1.Label = Resources2.StringTable.GetString(21386)
        Me.页码重新开始于1.Name = Resources2.StringTable.GetString(21386)
        Me.页码重新开始于1.ShowImage = True
        '
        '断开页眉页码联系
        '
        Me.断开页眉页码联系.Image = Global.DocTools.Resources.ImageResources.断开联系2
        Me.断开页眉页码联系.Label = Resources2.StringTable.GetString(21406)
        Me.断开页眉页码联系.Name = Resources2.StringTable.GetString(21406)
        Me.断开页眉页码联系.ShowImage = True
        '
        '断开页眉联系
        '
        Me.断开页眉联系.Image = Global.DocTools.Resources.ImageResources.断开联系3
        Me.断开页眉联系.Label = Resources2.StringTable.GetString(21426)
        Me.断开页眉联系.Name = Resources2.StringTable.GetString(21426)
        Me.断开页眉联系.ShowImage = True
        '
        '断开页码联系
        '
        Me.断开页码联系.Image = Global.DocTools.Resources.ImageResources.断开联系
        Me.断开页码联系.Label = Resources2.StringTable.GetString(21442)
        Me.断开页码联系.Name = Resources2.StringTable.GetString(21442)
        Me.断开页码联系.ShowImage = True
        '
        '页眉链接到前一节
        '
        Me.页眉链接到前一节.Image = Global.DocTools.Resources.ImageResources.页脚链接
        Me.页眉链接到前一节.Label = Resources2.StringTable.GetString(21458)
        Me.页眉链接到前一节.Name = Resources2.StringTable.GetString(21458)
        Me.页眉链接到前一节.ShowImage = True
        '
        '页脚链接到前一节
        '
        Me.页脚链接到前一节.Image = Global.DocTools.Resources.ImageResources.页眉链接
        Me.页脚链接到前一节.Label = Resources2.StringTable.GetString(21478)
        Me.页脚链接到前一节.Name = Resources2.StringTable.GetString(21478)
        Me.页脚链接到前一节.ShowImage = True
        '
        '阿拉伯格式页码
        '
        Me.阿拉伯格式页码.Image = Global.DocTools.Resources.ImageResources.阿拉伯数字页码1
        Me.阿拉伯格式页码.Label = Resources2.StringTable.GetString(21498)
        Me.阿拉伯格式页码.Name = Resources2.StringTable.GetString(21518)
        Me.阿拉伯格式页码.ShowImage = True
        '
        '罗马格式页码
        '
        Me.罗马格式页码.Image = Global.DocTools.Resources.ImageResources.罗马格式页码
        Me.罗马格式页码.Label = Resources2.StringTable.GetString(21536)
        Me.罗马格式页码.Name = Resources2.StringTable.GetString(1780)
        Me.罗马格式页码.ShowImage = True
        '
        'Button5
        '
        Me.Button5.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button5.Image = Global.DocTools.Resources.ImageResources.千分位
        Me.Button5.Label = Resources2.StringTable.GetString(1056)
        Me.Button5.Name = Resources2.StringTable.GetString(21560)
        Me.Button5.ShowImage = True
        '
        'Group5
        '
        Me.Group5.Items.Add(Me.SplitButton2)
        Me.Group5.Items.Add(Me.Button8)
        Me.Group5.Items.Add(Me.Button6)
        Me.Group5.Items.Add(Me.自定义间距)
        Me.Group5.Items.Add(Me.段落间距减小)
        Me.Group5.Items.Add(Me.段落间距增加)
        Me.Group5.Items.Add(Me.字体提升)
        Me.Group5.Items.Add(Me.Button1)
        Me.Group5.Items.Add(Me.Button3)
        Me.Group5.Items.Add(Me.字体下降)
        Me.Group5.Label = Resources2.StringTable.GetString(1682)
        Me.Group5.Name = Resources2.StringTable.GetString(21578)
        '
        'SplitButton2
        '
        Me.SplitButton2.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton2.Image = Global.DocTools.Resources.ImageResources.段落处理
        Me.SplitButton2.Items.Add(Me.Button15)
        Me.SplitButton2.Items.Add(Me.Button14)
        Me.SplitButton2.Items.Add(Me.选定段落首行缩进)
        Me.SplitButton2.Items.Add(Me.自动编号替换为手动编号)
        Me.SplitButton2.Items.Add(Me.大纲级别转标题)
        Me.SplitButton2.Items.Add(Me.自动设置章节标题)
        Me.SplitButton2.Items.Add(Me.换行符转为段落标记)
        Me.SplitButton2.Items.Add(Me.去除段落首尾空格)
        Me.SplitButton2.Items.Add(Me.尾部空格添加下划线)
        Me.SplitButton2.Items.Add(Me.全文字体去除底色)
        Me.SplitButton2.Items.Add(Me.全文去除域和超链接)
        Me.SplitButton2.Items.Add(Me.西文换行)
        Me.SplitButton2.Items.Add(Me.无空行粘贴)
        Me.SplitButton2.Items.Add(Me.无格式粘贴及删除空行)
        Me.SplitButton2.Items.Add(Me.清除格式)
        Me.SplitButton2.Items.Add(Me.Button16)
        Me.SplitButton2.Items.Add(Me.选定段落增加大写编号)
        Me.SplitButton2.Items.Add(Me.当前位置插入seq域编号)
        Me.SplitButton2.Items.Add(Me.当前位置插入seq域大写编号)
        Me.SplitButton2.Label = Resources2.StringTable.GetString(21594)
        Me.SplitButton2.Name = Resources2.StringTable.GetString(21606)
        '
        'Button15
        '
        Me.Button15.Image = Global.DocTools.Resources.ImageResources.删除页眉
        Me.Button15.Label = Resources2.StringTable.GetString(21634)
        Me.Button15.Name = Resources2.StringTable.GetString(21648)
        Me.Button15.ShowImage = True
        '
        'Button14
        '
        Me.Button14.Image = Global.DocTools.Resources.ImageResources.删除空行
        Me.Button14.Label = Resources2.StringTable.GetString(21668)
        Me.Button14.Name = Resources2.StringTable.GetString(21684)
        Me.Button14.ShowImage = True
        '
        '选定段落首行缩进
        '
        Me.选定段落首行缩进.Image = Global.DocTools.Resources.ImageResources.缩进
        Me.选定段落首行缩进.Label = Resources2.StringTable.GetString(21704)
        Me.选定段落首行缩进.Name = Resources2.StringTable.GetString(21718)
        Me.选定段落首行缩进.ShowImage = True
        '
        '自动编号替换为手动编号
        '
        Me.自动编号替换为手动编号.Image = Global.DocTools.Resources.ImageResources.自动编号替换为手动编号
        Me.自动编号替换为手动编号.Label = Resources2.StringTable.GetString(21738)
        Me.自动编号替换为手动编号.Name = Resources2.StringTable.GetString(1796)
        Me.自动编号替换为手动编号.ShowImage = True
        '
        '大纲级别转标题
        '
        Me.大纲级别转标题.Image = Global.DocTools.Resources.ImageResources.大纲级别转标题
        Me.大纲级别转标题.Label = Resources2.StringTable.GetString(1230)
        Me.大纲级别转标题.Name = Resources2.StringTable.GetString(1230)
        Me.大纲级别转标题.ShowImage = True
        '
        '自动设置章节标题
        '
        Me.自动设置章节标题.Image = Global.DocTools.Resources.ImageResources.自动设置章节标题哦
        Me.自动设置章节标题.Label = Resources2.StringTable.GetString(21756)
        Me.自动设置章节标题.Name = Resources2.StringTable.GetString(21756)
        Me.自动设置章节标题.ShowImage = True
        '
        '换行符转为段落标记
        '
        Me.换行符转为段落标记.Image = Global.DocTools.Resources.ImageResources.换行符转段落标记
        Me.换行符转为段落标记.Label = Resources2.StringTable.GetString(21776)
        Me.换行符转为段落标记.Name = Resources2.StringTable.GetString(21776)
        Me.换行符转为段落标记.ShowImage = True
        '
        '去除段落首尾空格
        '
        Me.去除段落首尾空格.Image = Global.DocTools.Resources.ImageResources.去除段落首尾空格
        Me.去除段落首尾空格.Label = Resources2.StringTable.GetString(1078)
        Me.去除段落首尾空格.Name = Resources2.StringTable.GetString(1078)
        Me.去除段落首尾空格.ShowImage = True
        '
        '尾部空格添加下划线
        '
        Me.尾部空格添加下划线.Image = Global.DocTools.Resources.ImageResources.尾部空格下划线
        Me.尾部空格添加下划线.Label = Resources2.StringTable.GetString(21798)
        Me.尾部空格添加下划线.Name = Resources2.StringTable.GetString(21798)
        Me.尾部空格添加下划线.ShowImage = True
        '
        '全文字体去除底色
        '
        Me.全文字体去除底色.Image = Global.DocTools.Resources.ImageResources.全文字体去除底色
        Me.全文字体去除底色.Label = Resources2.StringTable.GetString(878)
        Me.全文字体去除底色.Name = Resources2.StringTable.GetString(878)
        Me.全文字体去除底色.ShowImage = True
        '
        '全文去除域和超链接
        '
        Me.全文去除域和超链接.Image = Global.DocTools.Resources.ImageResources.删除页眉页脚
        Me.全文去除域和超链接.Label = Resources2.StringTable.GetString(21820)
        Me.全文去除域和超链接.Name = Resources2.StringTable.GetString(21820)
        Me.全文去除域和超链接.ShowImage = True
        '
        '西文换行
        '
        Me.西文换行.Image = Global.DocTools.Resources.ImageResources.允许西文字符换行
        Me.西文换行.Label = Resources2.StringTable.GetString(844)
        Me.西文换行.Name = Resources2.StringTable.GetString(21842)
        Me.西文换行.ShowImage = True
        '
        '无空行粘贴
        '
        Me.无空行粘贴.Image = Global.DocTools.Resources.ImageResources.无格式粘贴
        Me.无空行粘贴.Label = Resources2.StringTable.GetString(21854)
        Me.无空行粘贴.Name = Resources2.StringTable.GetString(21854)
        Me.无空行粘贴.ShowImage = True
        '
        '无格式粘贴及删除空行
        '
        Me.无格式粘贴及删除空行.Image = Global.DocTools.Resources.ImageResources.删除无格式粘贴及删除空行
        Me.无格式粘贴及删除空行.Label = Resources2.StringTable.GetString(21868)
        Me.无格式粘贴及删除空行.Name = Resources2.StringTable.GetString(21868)
        Me.无格式粘贴及删除空行.ShowImage = True
        '
        '清除格式
        '
        Me.清除格式.Image = Global.DocTools.Resources.ImageResources.清除格式
        Me.清除格式.Label = Resources2.StringTable.GetString(1728)
        Me.清除格式.Name = Resources2.StringTable.GetString(1728)
        Me.清除格式.ShowImage = True
        '
        'Button16
        '
        Me.Button16.Image = Global.DocTools.Resources.ImageResources.选定段落加小写编号
        Me.Button16.Label = Resources2.StringTable.GetString(21892)
        Me.Button16.Name = Resources2.StringTable.GetString(21916)
        Me.Button16.ShowImage = True
        '
        '选定段落增加大写编号
        '
        Me.选定段落增加大写编号.Image = Global.DocTools.Resources.ImageResources.选定段落增加大写编号
        Me.选定段落增加大写编号.Label = Resources2.StringTable.GetString(1970)
        Me.选定段落增加大写编号.Name = Resources2.StringTable.GetString(1970)
        Me.选定段落增加大写编号.ShowImage = True
        '
        '当前位置插入seq域编号
        '
        Me.当前位置插入seq域编号.Image = Global.DocTools.Resources.ImageResources.当前位置插入seq小写
        Me.当前位置插入seq域编号.Label = Resources2.StringTable.GetString(21936)
        Me.当前位置插入seq域编号.Name = Resources2.StringTable.GetString(21936)
        Me.当前位置插入seq域编号.ShowImage = True
        '
        '当前位置插入seq域大写编号
        '
        Me.当前位置插入seq域大写编号.Image = Global.DocTools.Resources.ImageResources.当前位置插入seq大写
        Me.当前位置插入seq域大写编号.Label = Resources2.StringTable.GetString(21964)
        Me.当前位置插入seq域大写编号.Name = Resources2.StringTable.GetString(21964)
        Me.当前位置插入seq域大写编号.ShowImage = True
        '
        'Button8
        '
        Me.Button8.Label = Resources2.StringTable.GetString(21996)
        Me.Button8.Name = Resources2.StringTable.GetString(22006)
        '
        'Button6
        '
        Me.Button6.Label = Resources2.StringTable.GetString(22024)
        Me.Button6.Name = Resources2.StringTable.GetString(22034)
        '
        '自定义间距
        '
        Me.自定义间距.Label = Resources2.StringTable.GetString(22052)
        Me.自定义间距.Name = Resources2.StringTable.GetString(22062)
        '
        '段落间距减小
        '
        Me.段落间距减小.Label = Resources2.StringTable.GetString(22076)
        Me.段落间距减小.Name = Resources2.StringTable.GetString(22090)
        '
        '段落间距增加
        '
        Me.段落间距增加.Label = Resources2.StringTable.GetString(22106)
        Me.段落间距增加.Name = Resources2.StringTable.GetString(22120)
        '
        '字体提升
        '
        Me.字体提升.Label = Resources2.StringTable.GetString(22136)
        Me.字体提升.Name = Resources2.StringTable.GetString(22146)
        '
        'Button1
        '
        Me.Button1.Label = Resources2.StringTable.GetString(22158)
        Me.Button1.Name = Resources2.StringTable.GetString(3300)
        '
        'Button3
        '
        Me.Button3.Label = Resources2.StringTable.GetString(22168)
        Me.Button3.Name = Resources2.StringTable.GetString(17076)
        '
        '字体下降
        '
        Me.字体下降.Label = Resources2.StringTable.GetString(22178)
        Me.字体下降.Name = Resources2.StringTable.GetString(22188)
        '
        'Group9
        '
        Me.Group9.Items.Add(Me.三线表)
        Me.Group9.Label = Resources2.StringTable.GetString(22200)
        Me.Group9.Name = Resources2.StringTable.GetString(22208)
        '
        '三线表
        '
        Me.三线表.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.三线表.Image = Global.DocTools.Resources.ImageResources.三线表
        Me.三线表.Items.Add(Me.全文三线表)
        Me.三线表.Items.Add(Me.嵌入表格转环绕)
        Me.三线表.Items.Add(Me.Button18)
        Me.三线表.Items.Add(Me.表格行列转置)
        Me.三线表.ItemSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.三线表.Label = Resources2.StringTable.GetString(826)
        Me.三线表.Name = Resources2.StringTable.GetString(826)
        '
        '全文三线表
        '
        Me.全文三线表.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.全文三线表.Image = Global.DocTools.Resources.ImageResources.全文三线表
        Me.全文三线表.Label = Resources2.StringTable.GetString(22224)
        Me.全文三线表.Name = Resources2.StringTable.GetString(864)
        Me.全文三线表.ShowImage = True
        '
        '嵌入表格转环绕
        '
        Me.嵌入表格转环绕.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.嵌入表格转环绕.Label = Resources2.StringTable.GetString(21250)
        Me.嵌入表格转环绕.Name = Resources2.StringTable.GetString(22248)
        Me.嵌入表格转环绕.ShowImage = True
        '
        'Button18
        '
        Me.Button18.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button18.Label = Resources2.StringTable.GetString(22266)
        Me.Button18.Name = Resources2.StringTable.GetString(22266)
        Me.Button18.ShowImage = True
        '
        '表格行列转置
        '
        Me.表格行列转置.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.表格行列转置.Image = Global.DocTools.Resources.ImageResources.表格行列转置
        Me.表格行列转置.Label = Resources2.StringTable.GetString(1870)
        Me.表格行列转置.Name = Resources2.StringTable.GetString(1870)
        Me.表格行列转置.ShowImage = True
        '
        'Group6
        '
        Me.Group6.Items.Add(Me.SplitButton3)
        Me.Group6.Items.Add(Me.其他工具)
        Me.Group6.Label = Resources2.StringTable.GetString(22286)
        Me.Group6.Name = Resources2.StringTable.GetString(22294)
        '
        'SplitButton3
        '
        Me.SplitButton3.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton3.Image = Global.DocTools.Resources.ImageResources.图片工具
        Me.SplitButton3.Items.Add(Me.批量插入图片)
        Me.SplitButton3.Items.Add(Me.全文图片自动调整宽度)
        Me.SplitButton3.Items.Add(Me.图片亮度对比度调整)
        Me.SplitButton3.Items.Add(Me.证件图片调整大小A4)
        Me.SplitButton3.Items.Add(Me.批量设定选定区域图片宽度)
        Me.SplitButton3.Items.Add(Me.Separator1)
        Me.SplitButton3.Items.Add(Me.嵌入图片转环绕)
        Me.SplitButton3.Items.Add(Me.图片提取)
        Me.SplitButton3.Items.Add(Me.图片去除组合)
        Me.SplitButton3.Items.Add(Me.浮动图像转嵌入)
        Me.SplitButton3.Items.Add(Me.删除非图片图形元素)
        Me.SplitButton3.Items.Add(Me.删除小图片)
        Me.SplitButton3.Items.Add(Me.图片转PDF)
        Me.SplitButton3.Items.Add(Me.Button4)
        Me.SplitButton3.ItemSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton3.Label = Resources2.StringTable.GetString(1148)
        Me.SplitButton3.Name = Resources2.StringTable.GetString(22310)
        '
        '批量插入图片
        '
        Me.批量插入图片.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.批量插入图片.Image = Global.DocTools.Resources.ImageResources.Parallel_Workflow_50px
        Me.批量插入图片.Label = Resources2.StringTable.GetString(22338)
        Me.批量插入图片.Name = Resources2.StringTable.GetString(22360)
        Me.批量插入图片.ShowImage = True
        '
        '全文图片自动调整宽度
        '
        Me.全文图片自动调整宽度.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.全文图片自动调整宽度.Image = Global.DocTools.Resources.ImageResources.Skyscrapers_50px
        Me.全文图片自动调整宽度.Label = Resources2.StringTable.GetString(22376)
        Me.全文图片自动调整宽度.Name = Resources2.StringTable.GetString(22376)
        Me.全文图片自动调整宽度.ShowImage = True
        '
        '图片亮度对比度调整
        '
        Me.图片亮度对比度调整.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.图片亮度对比度调整.Image = Global.DocTools.Resources.ImageResources.图片调整亮度
        Me.图片亮度对比度调整.Label = Resources2.StringTable.GetString(22400)
        Me.图片亮度对比度调整.Name = Resources2.StringTable.GetString(22400)
        Me.图片亮度对比度调整.ShowImage = True
        '
        '证件图片调整大小A4
        '
        Me.证件图片调整大小A4.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.证件图片调整大小A4.Label = Resources2.StringTable.GetString(22422)
        Me.证件图片调整大小A4.Name = Resources2.StringTable.GetString(22422)
        Me.证件图片调整大小A4.ShowImage = True
        '
        '批量设定选定区域图片宽度
        '
        Me.批量设定选定区域图片宽度.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.批量设定选定区域图片宽度.Image = Global.DocTools.Resources.ImageResources.批量设定选定区域图片宽度
        Me.批量设定选定区域图片宽度.Label = Resources2.StringTable.GetString(1448)
        Me.批量设定选定区域图片宽度.Name = Resources2.StringTable.GetString(1448)
        Me.批量设定选定区域图片宽度.ShowImage = True
        '
        'Separator1
        '
        Me.Separator1.Name = Resources2.StringTable.GetString(22446)
        Me.Separator1.Title = Resources2.StringTable.GetString(22470)
        '
        '嵌入图片转环绕
        '
        Me.嵌入图片转环绕.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.嵌入图片转环绕.Image = Global.DocTools.Resources.ImageResources.嵌入转环绕
        Me.嵌入图片转环绕.Label = Resources2.StringTable.GetString(22494)
        Me.嵌入图片转环绕.Name = Resources2.StringTable.GetString(22494)
        Me.嵌入图片转环绕.ShowImage = True
        '
        '图片提取
        '
        Me.图片提取.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.图片提取.Image = Global.DocTools.Resources.ImageResources.图片提取
        Me.图片提取.Label = Resources2.StringTable.GetString(1160)
        Me.图片提取.Name = Resources2.StringTable.GetString(1160)
        Me.图片提取.ShowImage = True
        '
        '图片去除组合
        '
        Me.图片去除组合.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.图片去除组合.Image = Global.DocTools.Resources.ImageResources.图片去除组合
        Me.图片去除组合.Label = Resources2.StringTable.GetString(1132)
        Me.图片去除组合.Name = Resources2.StringTable.GetString(1132)
        Me.图片去除组合.ShowImage = True
        '
        '浮动图像转嵌入
        '
        Me.浮动图像转嵌入.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.浮动图像转嵌入.Image = Global.DocTools.Resources.ImageResources.浮动图转嵌入
        Me.浮动图像转嵌入.Label = Resources2.StringTable.GetString(22512)
        Me.浮动图像转嵌入.Name = Resources2.StringTable.GetString(22530)
        Me.浮动图像转嵌入.ShowImage = True
        '
        '删除非图片图形元素
        '
        Me.删除非图片图形元素.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.删除非图片图形元素.Image = Global.DocTools.Resources.ImageResources.删除非图元素
        Me.删除非图片图形元素.Label = Resources2.StringTable.GetString(22548)
        Me.删除非图片图形元素.Name = Resources2.StringTable.GetString(22548)
        Me.删除非图片图形元素.ShowImage = True
        '
        '删除小图片
        '
        Me.删除小图片.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.删除小图片.Image = Global.DocTools.Resources.ImageResources.删除小图片
        Me.删除小图片.Label = Resources2.StringTable.GetString(938)
        Me.删除小图片.Name = Resources2.StringTable.GetString(938)
        Me.删除小图片.ShowImage = True
        '
        '图片转PDF
        '
        Me.图片转PDF.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.图片转PDF.Image = Global.DocTools.Resources.ImageResources.图片转PDF
        Me.图片转PDF.Label = Resources2.StringTable.GetString(1188)
        Me.图片转PDF.Name = Resources2.StringTable.GetString(1188)
        Me.图片转PDF.ShowImage = True
        '
        'Button4
        '
        Me.Button4.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button4.Label = Resources2.StringTable.GetString(17094)
        Me.Button4.Name = Resources2.StringTable.GetString(17094)
        Me.Button4.ShowImage = True
        '
        '其他工具
        '
        Me.其他工具.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.其他工具.Image = Global.DocTools.Resources.ImageResources.other
        Me.其他工具.Items.Add(Me.答案部分切换黑白色)
        Me.其他工具.Items.Add(Me.Button19)
        Me.其他工具.Items.Add(Me.Button20)
        Me.其他工具.Items.Add(Me.Button22)
        Me.其他工具.Items.Add(Me.Button25)
        Me.其他工具.Items.Add(Me.Button24)
        Me.其他工具.Items.Add(Me.Button23)
        Me.其他工具.Items.Add(Me.Button21)
        Me.其他工具.Label = Resources2.StringTable.GetString(898)
        Me.其他工具.Name = Resources2.StringTable.GetString(898)
        '
        '答案部分切换黑白色
        '
        Me.答案部分切换黑白色.Image = Global.DocTools.Resources.ImageResources.NOrestore
        Me.答案部分切换黑白色.Label = Resources2.StringTable.GetString(22570)
        Me.答案部分切换黑白色.Name = Resources2.StringTable.GetString(22590)
        Me.答案部分切换黑白色.ShowImage = True
        '
        'Button19
        '
        Me.Button19.Label = Resources2.StringTable.GetString(22612)
        Me.Button19.Name = Resources2.StringTable.GetString(22612)
        Me.Button19.ShowImage = True
        '
        'Button20
        '
        Me.Button20.Label = Resources2.StringTable.GetString(22632)
        Me.Button20.Name = Resources2.StringTable.GetString(22632)
        Me.Button20.ShowImage = True
        '
        'Button22
        '
        Me.Button22.Label = Resources2.StringTable.GetString(22652)
        Me.Button22.Name = Resources2.StringTable.GetString(22652)
        Me.Button22.ShowImage = True
        '
        'Button25
        '
        Me.Button25.Label = Resources2.StringTable.GetString(22672)
        Me.Button25.Name = Resources2.StringTable.GetString(22672)
        Me.Button25.ShowImage = True
        '
        'Button24
        '
        Me.Button24.Label = Resources2.StringTable.GetString(22692)
        Me.Button24.Name = Resources2.StringTable.GetString(22692)
        Me.Button24.ShowImage = True
        '
        'Button23
        '
        Me.Button23.Label = Resources2.StringTable.GetString(22712)
        Me.Button23.Name = Resources2.StringTable.GetString(22712)
        Me.Button23.ShowImage = True
        '
        'Button21
        '
        Me.Button21.Label = Resources2.StringTable.GetString(22732)
        Me.Button21.Name = Resources2.StringTable.GetString(22732)
        Me.Button21.ShowImage = True
        '
        'Group7
        '
        Me.Group7.Items.Add(Me.Gallery1)
        Me.Group7.Items.Add(Me.SplitButton6)
        Me.Group7.Label = Resources2.StringTable.GetString(22752)
        Me.Group7.Name = Resources2.StringTable.GetString(22760)
        '
        'Gallery1
        '
        Me.Gallery1.Buttons.Add(Me.Button9)
        Me.Gallery1.Buttons.Add(Me.Button10)
        Me.Gallery1.Buttons.Add(Me.Button11)
        Me.Gallery1.Buttons.Add(Me.Button12)
        Me.Gallery1.Buttons.Add(Me.Button13)
        Me.Gallery1.ColumnCount = 2
        Me.Gallery1.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Gallery1.Image = Global.DocTools.Resources.ImageResources.更多共价键
        Me.Gallery1.ItemImageSize = New System.Drawing.Size(50, 50)
        RibbonDropDownItem1.Image = Global.DocTools.Resources.ImageResources.计算器
        RibbonDropDownItem1.Tag = Resources2.StringTable.GetString(1886)
        RibbonDropDownItem2.Image = Global.DocTools.Resources.ImageResources.注册表
        RibbonDropDownItem2.Tag = Resources2.StringTable.GetString(1702)
        RibbonDropDownItem3.Image = Global.DocTools.Resources.ImageResources.记事本
        RibbonDropDownItem3.Tag = Resources2.StringTable.GetString(1896)
        RibbonDropDownItem4.Image = Global.DocTools.Resources.ImageResources.画图
        RibbonDropDownItem4.Tag = Resources2.StringTable.GetString(1740)
        Me.Gallery1.Items.Add(RibbonDropDownItem1)
        Me.Gallery1.Items.Add(RibbonDropDownItem2)
        Me.Gallery1.Items.Add(RibbonDropDownItem3)
        Me.Gallery1.Items.Add(RibbonDropDownItem4)
        Me.Gallery1.Label = Resources2.StringTable.GetString(22776)
        Me.Gallery1.Name = Resources2.StringTable.GetString(22776)
        Me.Gallery1.ShowImage = True
        '
        'Button9
        '
        Me.Button9.Label = Resources2.StringTable.GetString(22796)
        Me.Button9.Name = Resources2.StringTable.GetString(22796)
        '
        'Button10
        '
        Me.Button10.Label = Resources2.StringTable.GetString(22814)
        Me.Button10.Name = Resources2.StringTable.GetString(22814)
        '
        'Button11
        '
        Me.Button11.Label = Resources2.StringTable.GetString(22834)
        Me.Button11.Name = Resources2.StringTable.GetString(22834)
        '
        'Button12
        '
        Me.Button12.Label = Resources2.StringTable.GetString(22854)
        Me.Button12.Name = Resources2.StringTable.GetString(22854)
        '
        'Button13
        '
        Me.Button13.Label = Resources2.StringTable.GetString(22874)
        Me.Button13.Name = Resources2.StringTable.GetString(22874)
        '
        'SplitButton6
        '
        Me.SplitButton6.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.SplitButton6.Image = Global.DocTools.Resources.ImageResources.工具
        Me.SplitButton6.Items.Add(Me.Button7)
        Me.SplitButton6.Items.Add(Me.Button17)
        Me.SplitButton6.Label = Resources2.StringTable.GetString(22894)
        Me.SplitButton6.Name = Resources2.StringTable.GetString(22904)
        '
        'Button7
        '
        Me.Button7.Image = Global.DocTools.Resources.ImageResources.Police_Badge_50px
        Me.Button7.Label = Resources2.StringTable.GetString(22932)
        Me.Button7.Name = Resources2.StringTable.GetString(22932)
        Me.Button7.ShowImage = True
        '
        'Button17
        '
        Me.Button17.Image = Global.DocTools.Resources.ImageResources.批量重命名
        Me.Button17.Label = Resources2.StringTable.GetString(1476)
        Me.Button17.Name = Resources2.StringTable.GetString(22950)
        Me.Button17.ShowImage = True
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.软件注册)
        Me.Group1.Label = Resources2.StringTable.GetString(22970)
        Me.Group1.Name = Resources2.StringTable.GetString(22982)
        '
        '软件注册
        '
        Me.软件注册.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.软件注册.Image = Global.DocTools.Resources.ImageResources.Registration
        Me.软件注册.Label = Resources2.StringTable.GetString(12604)
        Me.软件注册.Name = Resources2.StringTable.GetString(12604)
        Me.软件注册.ShowImage = True
        '
        'Ribbon1
        '
        Me.Name = Resources2.StringTable.GetString(22998)
        Me.RibbonType = Resources2.StringTable.GetString(23016)
        Me.Tabs.Add(Me.WordTab)
        Me.WordTab.ResumeLayout(False)
        Me.WordTab.PerformLayout()
        Me.Group8.ResumeLayout(False)
        Me.Group8.PerformLayout()
        Me.Group10.ResumeLayout(False)
        Me.Group10.PerformLayout()
        Me.Box1.ResumeLayout(False)
        Me.Box1.PerformLayout()
        Me.Box2.ResumeLayout(False)
        Me.Box2.PerformLayout()
        Me.Box3.ResumeLayout(False)
        Me.Box3.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.Group3.ResumeLayout(False)
        Me.Group3.PerformLayout()
        Me.Group4.ResumeLayout(False)
        Me.Group4.PerformLayout()
        Me.Group5.ResumeLayout(False)
        Me.Group5.PerformLayout()
        Me.Group9.ResumeLayout(False)
        Me.Group9.PerformLayout()
        Me.Group6.ResumeLayout(False)
        Me.Group6.PerformLayout()
        Me.Group7.ResumeLayout(False)
        Me.Group7.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
