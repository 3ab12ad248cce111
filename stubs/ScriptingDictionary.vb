' Stand-in for the Windows Script runtime's Scripting.Dictionary, made with CreateObject: hands on to
' a .NET Dictionary. (VBScript.RegExp: VBScriptRegExp.vb.)
Imports System.Runtime.InteropServices

Namespace Scripting
    <ProgId("Scripting.Dictionary")>
    Public Class Dictionary
        Private ReadOnly _d As New Dictionary(Of Object, Object)

        Public ReadOnly Property Count As Integer
            Get
                Return _d.Count
            End Get
        End Property

        ''' <summary>Reading a missing key adds it with an empty value, as the Scripting.Dictionary does.</summary>
        Default Public Property Item(ByVal Key As Object) As Object
            Get
                If Not _d.ContainsKey(Key) Then _d(Key) = Nothing
                Return _d(Key)
            End Get
            Set(ByVal value As Object)
                _d(Key) = value
            End Set
        End Property

        Public Sub Add(ByVal Key As Object, ByVal Item As Object)
            If _d.ContainsKey(Key) Then Throw New ArgumentException("This key is already associated with an element of this collection")
            _d.Add(Key, Item)
        End Sub

        Public Function Exists(ByVal Key As Object) As Boolean
            Return _d.ContainsKey(Key)
        End Function

        Public Sub Remove(ByVal Key As Object)
            _d.Remove(Key)
        End Sub

        Public Sub RemoveAll()
            _d.Clear()
        End Sub

        Public Function Keys() As Object()
            Return _d.Keys.ToArray()
        End Function

        Public Function Items() As Object()
            Return _d.Values.ToArray()
        End Function
    End Class
End Namespace
