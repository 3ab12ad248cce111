' Stand-in for VSTO's ribbon designer types (Microsoft.Office.Tools.Ribbon): the controls hold the
' properties the designer sets and raise the events the handlers use. The host raises those events
' through the Raise... methods, as Word does when the user clicks or types in the ribbon.
Imports System.Drawing

Namespace Microsoft.Office.Tools.Ribbon
    ''' <summary>
    ''' Imitates VSTO's ribbon classes as plain property holders that draw nothing. A toggle click
    ''' sets Checked, a gallery choice sets SelectedItem and typing sets Text, each before its event
    ''' fires. Every RibbonBase adds itself to its factory's Ribbons list when it is built, and
    ''' GetRibbon gives the first ribbon of the asked type from that list.
    ''' </summary>
    Public Delegate Sub RibbonControlEventHandler(ByVal sender As Object, ByVal e As RibbonControlEventArgs)

    Public Class RibbonControlEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As RibbonControl
        Public Sub New(ByVal control As RibbonControl)
            _Control = control
        End Sub
    End Class

    Public MustInherit Class RibbonComponent
        Public Property Name As String
        Public Property Tag As Object
        ''' <summary>
        ''' SuspendLayout, ResumeLayout and PerformLayout do nothing in this stub, whereas VSTO uses
        ''' them to hold back and then redo the control's layout.
        ''' </summary>
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub
        Public Sub PerformLayout()
        End Sub
    End Class

    Public MustInherit Class RibbonControl
        Inherits RibbonComponent
        Public Property Label As String
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Description As String
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property Image As Image
        Public Property ShowImage As Boolean
        Public Property ShowLabel As Boolean = True
        Public Property OfficeImageId As String
        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Event Click As RibbonControlEventHandler
        Public Sub RaiseClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonToggleButton
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Event Click As RibbonControlEventHandler
        ''' <summary>A click flips Checked before the handler runs, as in Word.</summary>
        Public Sub RaiseClick()
            Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits RibbonControl
        Public Property Title As String
    End Class

    Public Class RibbonBox
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl
        Public Property ItemSize As Microsoft.Office.Core.RibbonControlSize
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonSplitButton
        Inherits RibbonMenu
        Public Event Click As RibbonControlEventHandler
        Public Sub RaiseClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonDropDownItem
        Inherits RibbonComponent
        Public Property Label As String
        Public Property Image As Image
    End Class

    Public Class RibbonEditBox
        Inherits RibbonControl
        Public Property Text As String
        Public Property MaxLength As Integer
        Public Property SizeString As String
        Public Event TextChanged As RibbonControlEventHandler
        ''' <summary>What typing in the box does: the text changes, then TextChanged is raised.
        ''' Setting Text from code raises nothing, as in Word.</summary>
        Public Sub RaiseTextChanged(ByVal typed As String)
            Text = typed
            RaiseEvent TextChanged(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonComboBox
        Inherits RibbonEditBox
        Public Property ShowItemImage As Boolean = True
        Public ReadOnly Property Items As New List(Of RibbonDropDownItem)
    End Class

    Public Class RibbonGallery
        Inherits RibbonControl
        Public Property ColumnCount As Integer
        Public Property ItemImageSize As Size
        Public ReadOnly Property Buttons As New List(Of RibbonButton)
        Public ReadOnly Property Items As New List(Of RibbonDropDownItem)
        Public Property SelectedItem As RibbonDropDownItem
        Public Event Click As RibbonControlEventHandler
        ''' <summary>What choosing an item does: it becomes SelectedItem, then Click is raised.</summary>
        Public Sub RaiseClick(ByVal item As RibbonDropDownItem)
            SelectedItem = item
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonDialogLauncher
        Inherits RibbonComponent
    End Class

    Public Class RibbonGroup
        Inherits RibbonControl
        Public Property DialogLauncher As RibbonDialogLauncher
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Event DialogLauncherClick As RibbonControlEventHandler
        Public Sub RaiseDialogLauncherClick()
            RaiseEvent DialogLauncherClick(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonControl
        Public Property Position As RibbonPosition
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonPosition
        Public ReadOnly Property Kind As String
        Public ReadOnly Property OfficeId As String
        Public Sub New(ByVal kind As String, ByVal officeId As String)
            _Kind = kind
            _OfficeId = officeId
        End Sub
    End Class

    Public Class RibbonPositionFactory
        Public Function BeforeOfficeId(ByVal officeId As String) As RibbonPosition
            Return New RibbonPosition("Before", officeId)
        End Function
    End Class

    ''' <summary>Makes the ribbon controls and keeps the add-in's ribbons (each RibbonBase adds itself).</summary>
    Public Class RibbonFactory
        Public ReadOnly Property RibbonPosition As New RibbonPositionFactory()
        Public ReadOnly Property Ribbons As New List(Of RibbonBase)
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab()
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup()
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton()
        End Function
        Public Function CreateRibbonToggleButton() As RibbonToggleButton
            Return New RibbonToggleButton()
        End Function
        Public Function CreateRibbonSplitButton() As RibbonSplitButton
            Return New RibbonSplitButton()
        End Function
        Public Function CreateRibbonMenu() As RibbonMenu
            Return New RibbonMenu()
        End Function
        Public Function CreateRibbonSeparator() As RibbonSeparator
            Return New RibbonSeparator()
        End Function
        Public Function CreateRibbonBox() As RibbonBox
            Return New RibbonBox()
        End Function
        Public Function CreateRibbonEditBox() As RibbonEditBox
            Return New RibbonEditBox()
        End Function
        Public Function CreateRibbonComboBox() As RibbonComboBox
            Return New RibbonComboBox()
        End Function
        Public Function CreateRibbonGallery() As RibbonGallery
            Return New RibbonGallery()
        End Function
        Public Function CreateRibbonDropDownItem() As RibbonDropDownItem
            Return New RibbonDropDownItem()
        End Function
        Public Function CreateRibbonDialogLauncher() As RibbonDialogLauncher
            Return New RibbonDialogLauncher()
        End Function
    End Class

    Public Class RibbonBase
        Inherits RibbonComponent
        Public ReadOnly Property Factory As RibbonFactory
        Public Property RibbonType As String
        Public ReadOnly Property Tabs As New List(Of RibbonTab)

        Public Sub New(ByVal factory As RibbonFactory)
            _Factory = factory
            factory.Ribbons.Add(Me)
        End Sub
    End Class

    Public Class RibbonCollectionBase
        Private ReadOnly _factory As RibbonFactory
        Public Sub New(ByVal factory As RibbonFactory)
            _factory = factory
        End Sub
        Public Function GetRibbon(Of T As RibbonBase)() As T
            Return _factory.Ribbons.OfType(Of T)().FirstOrDefault()
        End Function
    End Class
End Namespace
