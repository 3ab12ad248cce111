' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word): enums the find dialogs use.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdEditorType
        wdEditorCurrent = -6
        wdEditorEditors = -5
        wdEditorOwners = -4
        wdEditorEveryone = -1
    End Enum
End Namespace
