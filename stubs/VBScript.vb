' Stand-ins for the Windows Script runtime objects the add-in makes with CreateObject:
' VBScript.RegExp (hands on to .NET Regex) and Scripting.Dictionary (hands on to a .NET Dictionary).
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace VBScript
    <ProgId("VBScript.RegExp")>
    Public Class RegExp
        Public Property Pattern As String = ""
        Public Property IgnoreCase As Boolean
        Public Property [Global] As Boolean
        Public Property MultiLine As Boolean

        Private Function Make() As Regex
            Dim o As RegexOptions = RegexOptions.None
            If IgnoreCase Then o = o Or RegexOptions.IgnoreCase
            If MultiLine Then o = o Or RegexOptions.Multiline
            Return New Regex(Pattern, o)
        End Function

        Public Function Test(ByVal sourceString As String) As Boolean
            Return Make().IsMatch(sourceString)
        End Function

        ''' <summary>Replaces the first match, or every match when Global; $1.. as in VBScript.</summary>
        Public Function Replace(ByVal sourceString As String, ByVal replaceVar As Object) As String
            Return Make().Replace(sourceString, CStr(replaceVar), If([Global], -1, 1))
        End Function

        Public Function Execute(ByVal sourceString As String) As MatchCollection
            Dim all = Make().Matches(sourceString).Cast(Of System.Text.RegularExpressions.Match)()
            Return New MatchCollection(If([Global], all, all.Take(1)).Select(Function(m) New Match(m)).ToList())
        End Function
    End Class

    Public Class MatchCollection
        Implements IEnumerable
        Private ReadOnly _items As List(Of Match)
        Friend Sub New(ByVal items As List(Of Match))
            _items = items
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As Match
            Get
                Return _items(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class Match
        Private ReadOnly _m As System.Text.RegularExpressions.Match
        Friend Sub New(ByVal m As System.Text.RegularExpressions.Match)
            _m = m
        End Sub
        Public ReadOnly Property FirstIndex As Integer
            Get
                Return _m.Index
            End Get
        End Property
        Public ReadOnly Property Length As Integer
            Get
                Return _m.Length
            End Get
        End Property
        Public ReadOnly Property Value As String
            Get
                Return _m.Value
            End Get
        End Property
        Public ReadOnly Property SubMatches As List(Of String)
            Get
                Return _m.Groups.Cast(Of Group)().Skip(1).Select(Function(g) g.Value).ToList()
            End Get
        End Property
    End Class
End Namespace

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
