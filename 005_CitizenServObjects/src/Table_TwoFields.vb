' Generic ID and description pair for a two-column lookup table. Table_Name starts empty for the
' caller to set, and Length 2 counts the two fields.
Imports System
Imports CitizenServ.Interfaces


<Serializable()> Public Class Table_TwoFields
    Implements ITable_TwoFields

    Public Length As Integer = 2
    Public Table_Name As String = ""

    Private f_T_Descr As Object
    Public Property T_Descr() As Object Implements ITable_TwoFields.T_Descr
        Get
            If f_T_Descr Is Nothing Then
                Return Nothing
            Else
                Return CStr(f_T_Descr)
            End If
        End Get
        Set(ByVal value As Object)
            f_T_Descr = value
        End Set
    End Property

    Private f_T_ID As Object
    Public Property T_ID() As Object Implements ITable_TwoFields.T_ID
        Get
            ' Read as Integer. A value that cannot convert, such as DBNull.Value or non-numeric
            ' text, is caught and read as Nothing, so callers cannot tell it from an unset ID.
            Try
                If f_T_ID Is Nothing Then Return Nothing
                Return CType(f_T_ID, Integer)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            f_T_ID = value
        End Set
    End Property


    Public Sub New()
        T_Descr = Nothing
        T_ID = Nothing
    End Sub

End Class
