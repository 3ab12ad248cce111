Imports Microsoft.Office.Tools.Ribbon

' The add-in's start: loaded through the host's VSTO sequence, with its ribbon built and its handlers joined.
Public Class StartTests
    <Fact>
    Public Sub AddInLoadsThroughTheHostAndBuildsItsRibbon()
        Assert.Same(Host.Session.AddIn, AddInHost.AddInContext.ThisAddIn)
        Dim ribbon = AddInHost.AddInContext.RibbonWrapper.Ribbon1
        Assert.Same(Host.Session.Application, AddInHost.AddInContext.ThisAddIn.Application)
        Assert.Same(Host.Session.Ribbons.Single(), ribbon)
        Dim outline As String = Host.Session.Outline()
        Assert.Equal(1, ribbon.Tabs.Count)
        Assert.Equal({"Group8", "Group10", "Group2", "Group3", "Group4", "Group5", "Group9", "Group6", "Group7", "Group1"}, ribbon.WordTab.Groups.Select(Function(g) Host.Session.ControlName(g)).ToArray())
        Assert.Contains("  Group8 [launcher]" & vbLf & "    查找替换" & vbLf, outline)
        Assert.Same(ribbon.软件注册, ribbon.Group1.Items.Single())
        ' BuildRibbonControls assigns the WithEvents fields, which joins each Handles clause to its control.
        Dim clickOf = GetType(RibbonButton).GetField("ClickEvent", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Assert.NotNull(clickOf.GetValue(ribbon.清除格式))
    End Sub
End Class
