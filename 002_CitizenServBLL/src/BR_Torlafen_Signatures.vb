' Validates and stores signature records in Torlafen_Signatures. Save_Data collects every failed
' check into one exception. It then either updates by S_ID or, for a new record, asks isDuplicate
' whether the title is taken before inserting. The value returned is the insert's result, or 0 for
' an update.
Imports CitizenServ.DAL
Imports CitizenServ.Objects
Imports System.Data.SqlClient

''' <summary>
''' Business rules for Torlafen_Signatures. Both title and text are required, and a new record needs a
''' title that no other record uses.
''' </summary>
Public Class BR_Torlafen_Signatures

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As Torlafen_Signatures) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        If obj_Data.S_Title Is Nothing Or obj_Data.S_Title = "" Then
            arc.Add("Το πεδίο 'Τίτλος' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.S_Text Is Nothing Or obj_Data.S_Text = "" Then
            arc.Add("Το πεδίο 'Κείμενο' δεν μπορεί να είναι κενό.")
        End If
        ' With both fields blank the message holds two lines, each preceded by vbCrLf.
        If arc.Count > 0 Then
            Dim i As Integer
            For i = 0 To arc.Count - 1
                error_msg = error_msg & vbCrLf & arc(i)
            Next
            Throw New System.ApplicationException(error_msg)
        End If

        Dim rtn As Integer
        Try
            ' The title check applies only to inserts, so an update may keep or change the title
            ' without it.
            If Not obj_Data.S_ID Is Nothing Then
                Provide_Data.UpdateSqlTorlafen_Signatures(obj_Data)
            Else
                If Not isDuplicate(obj_Data) Then
                    rtn = Provide_Data.AddSqlTorlafen_Signatures(obj_Data)
                Else
                    Throw New System.ApplicationException("Υπάρχει εγγραφή με τον ίδιο 'Τίτλο'.")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rtn
    End Function

    Public Shared Function isDuplicate(ByVal o As Torlafen_Signatures) As Boolean
        Dim ds As New DataSet
        Try
            ' The title is embedded as a literal with its quotes doubled, so It's becomes It''s.
            ' Greek_CI_AS makes "Title" and "TITLE" collide while accented and unaccented forms
            ' stay distinct. Only the first row's ch is read, since any row means a match.
            ds = GetDataSet("select 1 as ch, * from Torlafen_Signatures where S_Title = '" & Replace(o.S_Title & "", "'", "''") & "' collate Greek_CI_AS")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0)("ch") = 1 Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        ' Errors from the query are caught and dropped above, so they yield False and the insert
        ' goes ahead.
        Return False
    End Function

#End Region

End Class
