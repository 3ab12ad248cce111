Namespace Global.ParentForm
    ''' <summary>A window handle (Word's document window) wrapped as the owner for Form.Show.</summary>
    Friend Class FormTop
        Implements System.Windows.Forms.IWin32Window
        Private ReadOnly _handle As IntPtr

        Public Sub New(ByVal handle As Integer)
            _handle = New IntPtr(handle)
        End Sub

        Public ReadOnly Property Handle As IntPtr Implements System.Windows.Forms.IWin32Window.Handle
            Get
                Return _handle
            End Get
        End Property
    End Class
End Namespace
