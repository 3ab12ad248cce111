' Stand-in for Office's shared library (Microsoft.Office.Core): the ribbon sizes and the command bars
' through which the add-in calls Word's built-in commands. Built-ins are Word's own work, not rebuilt:
' each call is recorded on the Word stand-in's Application.
Namespace Microsoft.Office.Core
    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0
        RibbonControlSizeLarge = 1
    End Enum

    Public Enum MsoTriState
        msoFalse = 0
        msoTrue = -1
        msoCTrue = 1
        msoTriStateToggle = -3
        msoTriStateMixed = -2
    End Enum

    Public Enum MsoControlType
        msoControlCustom = 0
        msoControlButton = 1
    End Enum

    Public Class CommandBars
        Private ReadOnly _record As List(Of String)
        Public Sub New(ByVal record As List(Of String))
            _record = record
        End Sub

        Public Sub ExecuteMso(ByVal idMso As String)
            _record.Add(idMso)
        End Sub

        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing, Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing) As CommandBarControl
            Return New CommandBarControl(_record, Id)
        End Function
    End Class

    Public Class CommandBarControl
        Private ReadOnly _record As List(Of String)
        Public ReadOnly Property Id As Integer
        Public Sub New(ByVal record As List(Of String), ByVal id As Object)
            _record = record
            _Id = CInt(If(id, 0))
        End Sub
        Public Sub Execute()
            _record.Add("FindControl:" & Id)
        End Sub
    End Class
End Namespace
