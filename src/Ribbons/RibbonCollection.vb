Imports Word实用工具箱
Namespace Global.Ribbons
''' <summary>
''' Sealed, friend-scoped collection of ribbons that the VSTO runtime passes to the add-in; code in
''' this assembly reaches each ribbon through a typed property such as Ribbon1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0"), System.Diagnostics.DebuggerNonUserCodeAttribute()>
Friend NotInheritable Class RibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend ReadOnly Property Ribbon1() As Word实用工具箱.Ribbon1
        Get
            ' Gets the single Ribbon1 instance the base collection holds for this type.
            Return Me.GetRibbon(Of Word实用工具箱.Ribbon1)()
        End Get
    End Property

    ''' <summary>
    ''' The factory is passed unchanged to the base constructor, and this class keeps no state of
    ''' its own.
    ''' </summary>
    Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
        MyBase.New(factory)
    End Sub
End Class
End Namespace
