''' <summary>
''' Keeps WorkRequest objects in a typed list over CollectionBase. Add and Insert accept only
''' WorkRequest, and the indexer casts items back. ToArray copies the references into a new array,
''' which is zero-length when the list is empty.
''' </summary>
<Serializable()> _
Public Class WorkRequestCollection
	Inherits System.Collections.CollectionBase
	Default Public ReadOnly Property Item(ByVal index As Int32) As WorkRequest
		Get
			Return CType(MyBase.List(index), WorkRequest)
		End Get
	End Property

	Public Sub Add(ByVal item As WorkRequest)
		MyBase.List.Add(item)
	End Sub

	Public Sub Insert(ByVal index As Int32, ByVal item As WorkRequest)
		MyBase.List.Insert(index, item)
	End Sub

	Public Function ToArray() As WorkRequest()
		Dim arr(MyBase.Count - 1) As WorkRequest
		For i As Integer = 0 To MyBase.Count - 1
			arr(i) = Me.Item(i)
		Next

		Return arr
	End Function
End Class
