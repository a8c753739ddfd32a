' Validates and saves application users held in Torlafen_User. Save_Data throws one
' ApplicationException listing every failed check. With none, a set UserID routes to an update,
' and a missing one routes to an insert that isDuplicate must first clear.
Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Data.SqlClient

''' <summary>
''' Business rules for AppUser records kept in Torlafen_User. UserName is required, and it must be
''' unique when a user is inserted.
''' </summary>
Public Class BR_Torlafen_User

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As AppUser) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        ' Only UserName is required here; no other field of AppUser is checked.
        If obj_Data.UserName Is Nothing Or obj_Data.UserName = "" Then
            arc.Add("Το πεδίο 'UserName' δεν μπορεί να είναι κενό.")
        End If

        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        Dim rtn As Integer
        Try
            ' On the update path there is no uniqueness check, and the method returns 0.
            If Not obj_Data.UserID Is Nothing Then
                Provide_Data.UpdateSqlAppUser(obj_Data)
            Else
                If Not isDuplicate(obj_Data) Then
                    ' rtn takes whatever AddSqlAppUser returns.
                    rtn = Provide_Data.AddSqlAppUser(obj_Data)
                Else
                    Throw New System.ApplicationException("Υπάρχει Χρήστης με το ίδιο 'UserName'.")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rtn
    End Function

    Public Shared Function isDuplicate(ByVal o As AppUser) As Boolean
        Dim ds As New DataSet
        Try
            ' Because of Greek_CI_AS, a new user named "admin" collides with an existing "Admin".
            ' Quotes are doubled and Nothing becomes "" before the value is embedded.
            ds = GetDataSet("select 1 as ch, * from Torlafen_User where UserName = '" & Replace(o.UserName & "", "'", "''") & "' collate Greek_CI_AS")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("ch") = 1 Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        ' Query failures are caught above and reported as no duplicate.
        Return False
    End Function

#End Region

End Class
