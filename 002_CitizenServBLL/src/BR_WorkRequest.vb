' Validates a work request before saving it. Save_Data gathers every failed rule into one list, so
' all problems are reported at once. Four reference IDs must be set and the title and text must be
' non-empty. The start, projected end and actual end dates, where present, must not precede the
' entry date or any earlier milestone that is also set. With no messages it updates when WorkID is
' set and inserts otherwise, with no duplicate check.
Imports CitizenServ.Objects
Imports CitizenServ.DAL

Public Class BR_WorkRequest

#Region " Member Methods "

    Public Shared Function Save_Data(ByVal obj_Data As WorkRequest) As Integer

        Dim arc As New ArrayList()
        Dim error_msg As String = ""

        ' The ID fields are only tested for Nothing, not for empty or zero values.
        If obj_Data.WSourceID Is Nothing Then
            arc.Add("Το πεδίο 'Κατηγορία Αιτήματος' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.WTypeID Is Nothing Then
            arc.Add("Το πεδίο 'Τύπος Αιτήματος' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.WStatusID Is Nothing Then
            arc.Add("Το πεδίο 'Κατάσταση' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.WUserID Is Nothing Then
            arc.Add("Το πεδίο 'Χρήστης' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.WTitle Is Nothing Or obj_Data.WTitle = "" Then
            arc.Add("Το πεδίο 'Θέμα' δεν μπορεί να είναι κενό.")
        End If
        If obj_Data.WText Is Nothing Or obj_Data.WText = "" Then
            arc.Add("Το πεδίο 'Περιγραφή' δεν μπορεί να είναι κενό.")
        End If

        ' Each optional date is checked only when set, and WDateIn is the baseline in every
        ' comparison.
        If Not obj_Data.WStartDate Is Nothing Then
            ' A start one day earlier than the entry date adds this message. If that start is also
            ' earlier than the receipt date, a second message is added.
            If obj_Data.WStartDate < obj_Data.WDateIn Then
                arc.Add("Η 'Ημ/νία Έναρξης' δεν μπορεί να είναι μικρότερη της 'Ημ/νίας Εισαγωγής'.")
            End If
            If Not obj_Data.WDateReceived Is Nothing Then
                If obj_Data.WStartDate < obj_Data.WDateReceived Then
                    arc.Add("Η 'Ημ/νία Έναρξης' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Παραλαβής'.")
                End If
            End If
        End If

        ' The projected end must fall on or after the entry, receipt and start dates. Equal dates
        ' pass because only strictly earlier values fail.
        If Not obj_Data.WProjectEndDate Is Nothing Then
            If obj_Data.WProjectEndDate < obj_Data.WDateIn Then
                arc.Add("Η 'Προγρ. Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νίας Εισαγωγής'.")
            End If
            If Not obj_Data.WDateReceived Is Nothing Then
                If obj_Data.WProjectEndDate < obj_Data.WDateReceived Then
                    arc.Add("Η 'Προγρ. Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Παραλαβής'.")
                End If
            End If
            If Not obj_Data.WStartDate Is Nothing Then
                If obj_Data.WProjectEndDate < obj_Data.WStartDate Then
                    arc.Add("Η 'Προγρ. Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Έναρξης'.")
                End If
            End If
        End If

        ' The actual end is held to the same three lower bounds and is not compared with the
        ' projected end, so finishing before the planned date is allowed.
        If Not obj_Data.WActualEndDate Is Nothing Then
            If obj_Data.WActualEndDate < obj_Data.WDateIn Then
                arc.Add("Η 'Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νίας Εισαγωγής'.")
            End If
            If Not obj_Data.WDateReceived Is Nothing Then
                If obj_Data.WActualEndDate < obj_Data.WDateReceived Then
                    arc.Add("Η 'Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Παραλαβής'.")
                End If
            End If
            If Not obj_Data.WStartDate Is Nothing Then
                If obj_Data.WActualEndDate < obj_Data.WStartDate Then
                    arc.Add("Η 'Περάτωση' δεν μπορεί να είναι μικρότερη της 'Ημ/νία Έναρξης'.")
                End If
            End If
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
            ' rtn stays 0 on update; on insert it carries the return value of AddSqlWorkRequest.
            If Not obj_Data.WorkID Is Nothing Then
                Provide_Data.UpdateSqlWorkRequest(obj_Data)
            Else
                rtn = Provide_Data.AddSqlWorkRequest(obj_Data)
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return rtn
    End Function

#End Region

End Class
