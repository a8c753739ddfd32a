''' <summary>
''' Typed list of Aitisi objects built on CollectionBase, casting on read and copying to an array.
''' </summary>
<Serializable()> _
Public Class AitisiCollection
    Inherits System.Collections.CollectionBase
	Default Public ReadOnly Property Item(ByVal index As Integer) As Aitisi
		Get
			Return CType(List.Item(index), Aitisi)
		End Get
	End Property


	Public Sub Add(ByVal item As Aitisi)
		List.Add(item)
	End Sub

	Public Sub Insert(ByVal index As Integer, ByVal item As Aitisi)
		List.Insert(index, item)
	End Sub

	Public Function ToArray() As Aitisi()
		' With Count 0 this declares arr(-1), an empty array, and the loop runs zero times.
		Dim arr(Count - 1) As Aitisi
		Dim i As Integer
		For i = 0 To Count - 1
			arr(i) = Me.Item(i)
		Next
		Return arr
	End Function
End Class
