Imports Word = Microsoft.Office.Interop.Word

' One Word, many documents: the add-in's modules read the Word application once, so all tests share
' the one host session, and each test opens its own document in it.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Host
    Private _session As WordHost.HostSession

    ''' <summary>The add-in loaded once through the host's sequence.</summary>
    Public ReadOnly Property Session As WordHost.HostSession
        Get
            If _session Is Nothing Then
                ' Mono's file dialog reopens the folder it last showed and spins when that folder is
                ' gone (an earlier run's deleted checkout): it forgets it here.
                IO.File.Delete(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".mono", "mwf_config"))
                _session = WordHost.HostSession.Load(Nothing)
            End If
            Return _session
        End Get
    End Property

    ''' <summary>Writes the lines as a document file in a new folder and opens it; it becomes the active document.</summary>
    Public Function OpenDocument(ParamArray lines As String()) As Word.Document
        Dim path As String = IO.Path.Combine(NewFolder(), "doc.docx")
        IO.File.WriteAllText(path, String.Join(vbLf, lines) & vbLf)
        Return Session.Application.Documents.Open(path)
    End Function

    ''' <summary>Clicks the ribbon control and returns the form it opened.</summary>
    Public Function Opened(Of T As Form)(ByVal control As String) As T
        Click(control)
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Every control inside c, at any depth.</summary>
    Public Function ControlsOf(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(ControlsOf(x)))
    End Function

    ''' <summary>Drops the paths on target, through f's own handler for it (a private Sub).</summary>
    Public Sub DropFiles(ByVal f As Form, ByVal handler As String, ByVal target As Control, ParamArray paths As String())
        f.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {target, New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
    End Sub

    Public Function NewFolder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "wordtests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Clicks a control (or types "Field=text") as Word does; modal dialogs it opens go to answer
    ''' (Nothing: closed with their default). Returns the texts of the dialogs shown.</summary>
    Public Function Click(ByVal spec As String, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Return Dialogs.Run(Sub() Session.Run(spec), answer)
    End Function
End Module

Public Module Dialogs
    ''' <summary>Runs action; each modal dialog it opens goes to answer, or is closed with its default answer
    ''' (the host's way). Returns what the dialogs showed.</summary>
    Public Function Run(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Return WordHost.DialogPrinter.Run(action, answer)
    End Function
End Module
