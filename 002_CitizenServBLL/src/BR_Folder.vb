' Validates and saves Folder records stored in Prot_Folder. Save_Data first gathers every
' validation message and throws them together before any write. When no message is found, a set
' F_ID selects an update. Otherwise isDuplicate must find no row with the same description before
' an insert runs.
Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Data.SqlClient

Public Class BR_Folder

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As Folder) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        ' VB string equality treats Nothing as equal to "", so a null description and an empty one
        ' both add the message.
        If obj_Data.F_Descr Is Nothing Or obj_Data.F_Descr = "" Then
            arc.Add("Το πεδίο 'Περιγραφή' δεν μπορεί να είναι κενό.")
        End If
       
        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                ' Each message is prefixed with a line break, so the combined text starts with
                ' one; a single message gives vbCrLf followed by that message.
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        Dim rtn As Integer
        Try
            If Not obj_Data.F_ID Is Nothing Then
                Provide_Data.UpdateSqlFolder(obj_Data)
            Else
                If Not isDuplicate(obj_Data) Then
                    rtn = Provide_Data.AddSqlFolder(obj_Data)
                Else
                    Throw New System.ApplicationException("Υπάρχει εγγραφή με την ίδια 'Περιγραφή'.")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rtn
    End Function

    Public Shared Function isDuplicate(ByVal o As Folder) As Boolean
        Dim ds As New DataSet
        Try
            ' Quotes are doubled, so O'Neil becomes O''Neil inside the literal, and appending ""
            ' turns Nothing into an empty string. Greek_CI_AS makes the match case-insensitive but
            ' accent-sensitive.
            ds = GetDataSet("select 1 as ch, * from Prot_Folder where F_Descr = '" & Replace(o.F_Descr & "", "'", "''") & "' collate Greek_CI_AS")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("ch") = 1 Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        ' A query failure is caught above and ends here, so it reads as no duplicate and the
        ' insert goes ahead.
        Return False
    End Function

#End Region

End Class
