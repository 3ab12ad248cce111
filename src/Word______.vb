Partial Public Class Word文档图片删除

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, which creates Button1; adding Handles too would fire
        ' twice.
        AddHandler Button1.Click, AddressOf Button1_Click
    End Sub

End Class
