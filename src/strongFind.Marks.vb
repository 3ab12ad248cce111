Partial Class strongFind
    ''' <summary>
    ''' Marks the find dialog uses: 换行符标记 is Word's manual line break (^l, Chr(11)), which the
    ''' "换行符连接" mode turns into Chr(3) before matching.
    ''' </summary>
    Friend NotInheritable Class Marks
        Public Shared ReadOnly 换行符标记 As String = Chr(11)
    End Class
End Class
