' Holds one subfolder record with its folder ID and the folder description from a left join, all
' kept in untyped fields. There are no _IsNull properties: callers test a property for Nothing.
' The ID getters also turn a failing conversion into Nothing instead of an exception. Item and
' Value pair the column names SF_ID, SF_Descr and F_ID with their values by index, which with
' Length 3 leaves out F_Descr.
Imports CitizenServ.Interfaces
Imports System

<Serializable()> Public Class SubFolder
    Implements ISubFolder

    ''' <summary>
    ''' The LEFT JOIN keeps subfolders whose F_ID has no Folder row, and F_Descr then comes back
    ''' null. The string has a leading space and no SELECT keyword.
    ''' </summary>
    Public Shared Select_Statement As String = " SF.SF_ID, SF.SF_Descr, SF.F_ID, F.F_Descr from SubFolder as SF left join Folder as F on SF.F_ID=F.F_ID "
    Public Length As Integer = 3
    Public Table_Name As String = "SubFolder"

    Public Function Item(ByVal i As Integer) As String Implements ISubFolder.Item
        Dim arrValue(3, 1) As String
        arrValue(0, 1) = "SF_ID"
        arrValue(1, 1) = "SF_Descr"
        arrValue(2, 1) = "F_ID"
        Return arrValue(i, 1)
    End Function

    Public Function Value(ByVal i As Integer) As String Implements ISubFolder.Value
        Dim arrValue(3, 1) As String
        arrValue(0, 1) = SF_ID
        arrValue(1, 1) = SF_Descr
        arrValue(2, 1) = F_ID
        Return arrValue(i, 1)
    End Function


    Private _F_Descr As Object
    Public Property F_Descr() As Object Implements ISubFolder.F_Descr
        Get
            If _F_Descr Is Nothing Then
                Return Nothing
            Else
                ' CStr converts any value that is not Nothing, so the number 3 reads as "3".
                Return CStr(_F_Descr)
            End If
        End Get
        Set(ByVal Value As Object)
            _F_Descr = Value
        End Set
    End Property

    Private f_F_ID As Object
    Public Property F_ID() As Object Implements ISubFolder.F_ID
        Get
            ' For example, "15" gives 15, while DBNull.Value or text such as "x" fails the cast,
            ' is caught and gives Nothing.
            Try
                If f_F_ID Is Nothing Then Return Nothing
                Return CType(f_F_ID, Long)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_F_ID = Value
        End Set
    End Property

    Private f_SF_Descr As Object
    Public Property SF_Descr() As Object Implements ISubFolder.SF_Descr
        Get
            If f_SF_Descr Is Nothing Then
                Return Nothing
            Else
                Return CStr(f_SF_Descr)
            End If
        End Get
        Set(ByVal Value As Object)
            f_SF_Descr = Value
        End Set
    End Property

    Private f_SF_ID As Object
    Public Property SF_ID() As Object Implements ISubFolder.SF_ID
        Get
            Try
                If f_SF_ID Is Nothing Then Return Nothing
                Return CType(f_SF_ID, Long)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As Object)
            f_SF_ID = Value
        End Set
    End Property

    Public Sub New()
        F_Descr = Nothing
        F_ID = Nothing
        SF_Descr = Nothing
        SF_ID = Nothing
    End Sub

End Class
