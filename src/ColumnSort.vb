' Orders ListView rows by the text of one column, for use as a ListView item sorter. Each Compare
' reads the subitem at the column index given to the constructor. It compares numerically when
' both texts parse as Integer and uses String.Compare otherwise, then negates the result when
' bAscending is False.
Imports System.Windows.Forms
#Region "选择列变换颜色"
Public Class ColumnSort
        Implements IComparer
        Private iColumn As Integer = 0
        Public bAscending As Boolean = True
        Public Sub New(ByVal iColumn_temp As Integer)
            iColumn = iColumn_temp
        End Sub
        Private Function CompareInteger(ByVal int1 As Integer, ByVal int2 As Integer) As Integer
            If int1 > int2 Then
                Return 1
            ElseIf int1 < int2 Then
                Return -1
            Else
                Return 0
            End If
        End Function
        Public Function Compare(ByVal obj1 As Object, ByVal obj2 As Object) As Integer Implements IComparer.Compare
            Dim str1 As String = DirectCast(obj1, ListViewItem).SubItems(iColumn).Text
            Dim str2 As String = DirectCast(obj2, ListViewItem).SubItems(iColumn).Text
            Dim i1 As Integer
            Dim i2 As Integer
            If bAscending Then
                ' The numeric path matters because text order puts "10" before "9", while here 10
                ' vs 9 gives 1. Every item must have a subitem at iColumn, or SubItems throws.
                If Integer.TryParse(str1, i1) AndAlso Integer.TryParse(str2, i2) Then
                    Return CompareInteger(i1, i2)
                Else
                    Return [String].Compare(str1, str2)
                End If
            Else
                If Integer.TryParse(str1, i1) AndAlso Integer.TryParse(str2, i2) Then
                    Return -1 * CompareInteger(i1, i2)
                Else
                    Return (-1 * [String].Compare(str1, str2))
                End If
            End If
        End Function
    End Class
#End Region
