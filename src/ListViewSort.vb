''' <summary>
''' The comparers SortMyListView hands to a ListView: each compares the text of one column, as
''' strings (without regard to case), numbers or dates, in the given order.
''' </summary>
Public Class ListViewStringSort
    Implements IComparer

    Private Columna As Integer
    Private Orden As SortOrder

    Public Sub New(ByVal Columna As Integer, ByVal Orden As SortOrder)
        Me.Columna = Columna
        Me.Orden = Orden
    End Sub

    Protected Overridable Function Comparar(ByVal x As String, ByVal y As String) As Integer
        Return String.Compare(x, y, True)
    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim Resultado As Integer = Comparar(CType(x, ListViewItem).SubItems(Columna).Text, CType(y, ListViewItem).SubItems(Columna).Text)
        If Orden = SortOrder.Descending Then Return -Resultado
        Return Resultado
    End Function

End Class

Public Class ListViewNumericSort
    Inherits ListViewStringSort

    Public Sub New(ByVal Columna As Integer, ByVal Orden As SortOrder)
        MyBase.New(Columna, Orden)
    End Sub

    ' Text that is not a number, such as "No avaliable", counts as 0.
    Protected Overrides Function Comparar(ByVal x As String, ByVal y As String) As Integer
        Return Val(x).CompareTo(Val(y))
    End Function

End Class

Public Class ListViewDateSort
    Inherits ListViewStringSort

    Public Sub New(ByVal Columna As Integer, ByVal Orden As SortOrder)
        MyBase.New(Columna, Orden)
    End Sub

    ' Text that is not a date counts as the earliest date.
    Protected Overrides Function Comparar(ByVal x As String, ByVal y As String) As Integer
        Dim Fecha1, Fecha2 As Date
        Date.TryParse(x, Fecha1)
        Date.TryParse(y, Fecha2)
        Return Fecha1.CompareTo(Fecha2)
    End Function

End Class
