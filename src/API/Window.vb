Namespace Global.API
    ''' <summary>The add-in's window object; GlobalState and Word转PDF create one and call nothing on it.</summary>
    Friend Class Window
    End Class
End Namespace
