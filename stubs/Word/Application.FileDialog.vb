' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): the Application's
' FileDialog (Office's file picker) and Run (a macro by name: Word's own work, recorded as a built-in).
Namespace Microsoft.Office.Interop.Word
    Partial Public Class Application
        Public ReadOnly Property FileDialog(ByVal FileDialogType As Microsoft.Office.Core.MsoFileDialogType) As Microsoft.Office.Core.FileDialog
            Get
                Return New Microsoft.Office.Core.FileDialog()
            End Get
        End Property

        Public Function Run(ByVal MacroName As String, ParamArray args As Object()) As Object
            BuiltInCommands.Add("Run:" & MacroName)
            Return Nothing
        End Function
    End Class
End Namespace
