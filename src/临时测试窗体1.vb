''' <summary>
''' Declares a public class that adds no fields, methods or handlers here.
''' </summary>
Public Class 临时测试窗体1

End Class
