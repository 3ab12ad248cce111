' Stand-in for Office's file picker (Microsoft.Office.Core.FileDialog, reached through Word's
' Application.FileDialog): Show opens a WinForms file dialog with the filters and multi-select set;
' the files picked are the SelectedItems (1-based, as in Office) and InitialFileName becomes their folder.
Namespace Microsoft.Office.Core
    Public Enum MsoFileDialogType
        msoFileDialogOpen = 1
        msoFileDialogSaveAs = 2
        msoFileDialogFilePicker = 3
        msoFileDialogFolderPicker = 4
    End Enum

    Public Class FileDialog
        Public ReadOnly Property Filters As New FileDialogFilters
        Public ReadOnly Property SelectedItems As New FileDialogSelectedItems
        Public Property AllowMultiSelect As Boolean
        Public Property Title As String = ""
        Public Property InitialFileName As String = ""

        ''' <summary>-1 when files were picked, 0 when cancelled (as Office's Show).</summary>
        Public Function Show() As Integer
            Using dlg As New System.Windows.Forms.OpenFileDialog
                dlg.Multiselect = AllowMultiSelect
                If Title <> "" Then dlg.Title = Title
                dlg.Filter = String.Join("|", Filters.Items.Select(Function(f) f.Description & "|" & f.Extensions))
                If InitialFileName <> "" Then dlg.InitialDirectory = System.IO.Path.GetDirectoryName(InitialFileName)
                If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return 0
                SelectedItems.Items.Clear()
                SelectedItems.Items.AddRange(dlg.FileNames)
                InitialFileName = System.IO.Path.GetDirectoryName(dlg.FileNames(0)) & System.IO.Path.DirectorySeparatorChar
                Return -1
            End Using
        End Function
    End Class

    Public Class FileDialogFilter
        Public Property Description As String
        Public Property Extensions As String
    End Class

    Public Class FileDialogFilters
        Friend ReadOnly Items As New List(Of FileDialogFilter)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Sub Clear()
            Items.Clear()
        End Sub

        ''' <summary>Adds a filter at Position (1-based; at the end when not given).</summary>
        Public Function Add(ByVal Description As String, ByVal Extensions As String, Optional ByVal Position As Object = Nothing) As FileDialogFilter
            Dim f As New FileDialogFilter With {.Description = Description, .Extensions = Extensions}
            Dim i As Integer = If(Position Is Nothing, Items.Count, Math.Min(Items.Count, Math.Max(0, CInt(Position) - 1)))
            Items.Insert(i, f)
            Return f
        End Function
    End Class

    Public Class FileDialogSelectedItems
        Friend ReadOnly Items As New List(Of String)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As String
            Get
                Return Items(index - 1)
            End Get
        End Property
    End Class
End Namespace
