Namespace Global.AddInHost
    ''' <summary>
    ''' What VSTO's generated Globals holds for the add-in: the add-in itself (set by ThisAddIn.Initialize),
    ''' the factory the loader gave it (set by ThisAddIn's constructor) and its ribbons.
    ''' </summary>
    Friend Module AddInContext
        Friend ThisAddIn As Word实用工具箱.ThisAddIn
        Friend ApplicationFactory As Microsoft.Office.Tools.Word.ApplicationFactory
        Private _ribbonWrapper As Global.Ribbons.RibbonCollection

        ''' <summary>Made on first use from the factory's ribbon factory, as VSTO's Globals.Ribbons is.</summary>
        Friend ReadOnly Property RibbonWrapper As Global.Ribbons.RibbonCollection
            Get
                If _ribbonWrapper Is Nothing Then _ribbonWrapper = New Global.Ribbons.RibbonCollection(ApplicationFactory.GetRibbonFactory())
                Return _ribbonWrapper
            End Get
        End Property
    End Module
End Namespace
