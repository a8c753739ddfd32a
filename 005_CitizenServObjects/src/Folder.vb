''' <summary>
''' Holds one row of the Folder table, with F_ID and F_Descr stored as Object so that Nothing marks
''' a null and conversion happens on read. Item and Value give a column name and the string form of
''' its value for the same index, in the order of Select_Statement. The caller completes that
''' statement with SELECT and can extend it after its trailing space. Prot_FolderCollection keeps
''' Folder rows in insertion order and copies them out with ToArray.
''' </summary>
<Serializable()> _
Public Class Folder
    Implements CitizenServ.Interfaces.IFolder

    ''' <summary>
    ''' i = 0 gives "F_ID" and i = 1 gives "F_Descr", the same order that Value uses.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements CitizenServ.Interfaces.IFolder.Item
        Dim Items(2, 1) As String
        Items(0, 1) = "F_ID"
        Items(1, 1) = "F_Descr"
        Return Items(i, 1)
    End Function

    Public Function Value(ByVal i As Integer) As String Implements CitizenServ.Interfaces.IFolder.Value
        Dim Vals(2, 1) As String
        Vals(0, 1) = F_ID
        Vals(1, 1) = F_Descr
        Return Vals(i, 1)
    End Function

    Public Shared Select_Statement As String = " F_ID, F_Descr from Folder "
    ''' <summary>
    ''' There are no _IsNull properties here, so a null is detected by testing F_ID or F_Descr for
    ''' Nothing.
    ''' </summary>
    Private f_F_ID As Object
    Private f_F_Descr As Object

    Public Property F_Descr() As Object Implements CitizenServ.Interfaces.IFolder.F_Descr
        Get

            If f_F_Descr Is Nothing Then
                Return Nothing
            Else
                Return CType(f_F_Descr, String)
            End If

        End Get
        Set(ByVal Value As Object)

            f_F_Descr = Value

        End Set
    End Property

    Public Property F_ID() As Object Implements CitizenServ.Interfaces.IFolder.F_ID
        Get

            ' Any failed conversion is caught and returned as Nothing, so a stored "abc" reads
            ' back the same as a null F_ID.
            Try
                If f_F_ID Is Nothing Then
                    Return Nothing
                End If
                Return CType(f_F_ID, Long)
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
        Set(ByVal Value As Object)

            f_F_ID = Value

        End Set
    End Property

    Public Length As Integer = 2
    Public Table_Name As String = "Folder"
    Public Sub New()
        F_Descr = Nothing
        F_ID = Nothing
    End Sub

End Class

<Serializable()> _
Public Class Prot_FolderCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As Folder
        Get
            Return (CType(List.Item(index), Folder))

        End Get
    End Property

    Public Sub Add(ByVal item As Folder)

        List.Add(item)

    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Folder)

        List.Insert(index, item)

    End Sub


    Public Function ToArray() As Folder()


        Dim arr(Me.Count - 1) As Folder

        Dim i As Integer
        For i = 0 To Me.Count - 1

            arr(i) = CType(List.Item(i), Folder)
        Next

        Return arr
    End Function

End Class
