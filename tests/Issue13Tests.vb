Imports Word实用工具箱

' Issue 13: ribbon command faults seen when the commands were tried as a new user would, each through
' its ribbon click in the host session.
Public Class Issue13Tests
    <Fact>
    Public Sub TocLevelOneBoldWithoutTocAsksForOne()
        Dim d = Host.OpenDocument("a")
        d.Range(0, 0).Select()
        Assert.Contains("请先插入目录", Click("一级目录加粗").Single())
    End Sub
End Class
