' Holds add-in-wide shared state: wait and continue flags, a Word window handle, user32 imports
' for finding and focusing windows, and the running Word Application.
Imports Word实用工具箱
Namespace Global.WordAddIn.Support
    Friend Module GlobalState
        Public WaitingForChoice As Boolean
        Public ContinueCheck As Integer
        Public WordWindowHandle As Integer

        Public Declare Ansi Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As Integer) As Integer

        Friend Class NativeMethods
            <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi)>
            Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
            End Function
        End Class

        Public FindReplaceCalls As Integer = 5
        ''' <summary>
        ''' Read from the add-in host when the module is first used, so ThisAddIn must already be
        ''' set by then.
        ''' </summary>
        Public WordApplication As Microsoft.Office.Interop.Word.Application = AddInHost.AddInContext.ThisAddIn.Application
        Public ApiWindow As API.Window = New API.Window()
    End Module
End Namespace
