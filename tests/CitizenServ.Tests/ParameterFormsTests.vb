' The parameter tables' rules (BR_*) and a work source saved, changed and reloaded through
' frm_EditWorkSource, against the SQL Server stand-in.
Imports CitizenServ.Client

Public Class ParameterFormsTests

    ''' <summary>
    ''' Assert.Throws passes only for exactly ApplicationException, not a subclass. It returns the
    ''' refusal text so callers can check which field was named.
    ''' </summary>
    Private Shared Function Refusal(ByVal save As System.Action) As String
        Return Assert.Throws(Of ApplicationException)(save).Message
    End Function

    ' Each rule: an empty name is refused, a valid record is inserted, the same name is refused on a
    ' second insert, and the stored record is updated (updates skip the duplicate check).
    <Fact>
    Public Sub ParameterRules_AcceptValidRecords_RefuseEmptyAndDuplicateNames()
        TestDb.Use()
        ' A random suffix, with a leading space, makes every name unique to this run. The
        ' duplicate check can then only meet the record this test inserted.
        Dim u As String = " " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim id As Integer

        Assert.Contains("'Περιγραφή' δεν μπορεί", Refusal(Sub() BR_WorkSource.Save_Data(New Table_TwoFields)))
        ' An insert returns the new record's ID, which the update and delete below use.
        id = BR_WorkSource.Save_Data(New Table_TwoFields With {.T_Descr = "Πηγή" & u})
        Assert.Contains("ίδια 'Περιγραφή'", Refusal(Sub() BR_WorkSource.Save_Data(New Table_TwoFields With {.T_Descr = "Πηγή" & u})))
        ' Passing the ID makes this an update, and an update returns 0.
        Assert.Equal(0, BR_WorkSource.Save_Data(New Table_TwoFields With {.T_ID = id, .T_Descr = "Πηγή" & u}))
        Provide_Data.DeleteSqlWorkSource(id)

        Assert.Contains("'Περιγραφή' δεν μπορεί", Refusal(Sub() BR_WorkType.Save_Data(New WorkType)))
        ' The second insert leaves WDaysToComplete unset and is still refused as a duplicate name.
        id = BR_WorkType.Save_Data(New WorkType With {.WTypeName = "Τύπος" & u, .WDaysToComplete = 5})
        Assert.Contains("ίδια 'Περιγραφή'", Refusal(Sub() BR_WorkType.Save_Data(New WorkType With {.WTypeName = "Τύπος" & u})))
        Assert.Equal(0, BR_WorkType.Save_Data(New WorkType With {.WTypeID = id, .WTypeName = "Τύπος" & u}))
        Provide_Data.DeleteSqlWorkType(id)

        ' Departments name their field 'Ονομασία' rather than 'Περιγραφή'.
        Assert.Contains("'Ονομασία' δεν μπορεί", Refusal(Sub() BR_WDept.Save_Data(New WDept)))
        id = BR_WDept.Save_Data(New WDept With {.WDeptName = "Υπηρεσία" & u})
        Assert.Contains("ίδια 'Ονομασία'", Refusal(Sub() BR_WDept.Save_Data(New WDept With {.WDeptName = "Υπηρεσία" & u})))
        Assert.Equal(0, BR_WDept.Save_Data(New WDept With {.WDeptID = id, .WDeptName = "Υπηρεσία" & u}))
        Provide_Data.DeleteSqlWDept(id)

        Assert.Contains("'Ονοματεπώνυμο' δεν μπορεί", Refusal(Sub() BR_WResponsible.Save_Data(New WResponsible)))
        id = BR_WResponsible.Save_Data(New WResponsible With {.WRespName = "Υπεύθυνος" & u})
        Assert.Contains("ίδιο 'Ονοματεπώνυμο'", Refusal(Sub() BR_WResponsible.Save_Data(New WResponsible With {.WRespName = "Υπεύθυνος" & u})))
        Assert.Equal(0, BR_WResponsible.Save_Data(New WResponsible With {.WRespID = id, .WRespName = "Υπεύθυνος" & u}))
        Provide_Data.DeleteSqlWResponsible(id)

        Assert.Contains("'Περιγραφή' δεν μπορεί", Refusal(Sub() BR_Folder.Save_Data(New Folder)))
        id = BR_Folder.Save_Data(New Folder With {.F_Descr = "Φάκελος" & u})
        Assert.Contains("ίδια 'Περιγραφή'", Refusal(Sub() BR_Folder.Save_Data(New Folder With {.F_Descr = "Φάκελος" & u})))
        Assert.Equal(0, BR_Folder.Save_Data(New Folder With {.F_ID = id, .F_Descr = "Φάκελος" & u}))
        Provide_Data.DeleteSqlFolder(id)

        ' One refusal lists every empty field, so both the title and the text appear in the same
        ' message.
        Dim msg As String = Refusal(Sub() BR_Torlafen_Signatures.Save_Data(New Torlafen_Signatures))
        Assert.Contains("'Τίτλος' δεν μπορεί", msg)
        Assert.Contains("'Κείμενο' δεν μπορεί", msg)
        ' A title alone is still refused because the text is missing.
        Assert.Contains("'Κείμενο'", Refusal(Sub() BR_Torlafen_Signatures.Save_Data(New Torlafen_Signatures With {.S_Title = "Υπογραφή" & u})))
        id = BR_Torlafen_Signatures.Save_Data(New Torlafen_Signatures With {.S_Title = "Υπογραφή" & u, .S_Text = "Ο Δήμαρχος"})
        ' A repeated title is refused even though its text differs.
        Assert.Contains("ίδιο 'Τίτλο'", Refusal(Sub() BR_Torlafen_Signatures.Save_Data(New Torlafen_Signatures With {.S_Title = "Υπογραφή" & u, .S_Text = "x"})))
        Assert.Equal(0, BR_Torlafen_Signatures.Save_Data(New Torlafen_Signatures With {.S_ID = id, .S_Title = "Υπογραφή" & u, .S_Text = "Ο Αντιδήμαρχος"}))
        Provide_Data.DeleteSqlTorlafen_Signatures(id)
    End Sub

    <Fact>
    Public Sub EditWorkSource_SavesChangesAndReloads()
        TestDb.Use()
        Dim name As String = "Πηγή " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim id As Integer
        Using f As New frm_EditWorkSource
            ' InitData(-1) opens a blank new record.
            f.InitData(-1)
            f.Controls("txt_Descr").Text = name
            Assert.True(f.SaveRecord())
            Assert.True(f.ChangesMade)
            ' After the save, the new ID is at the current index of IDs and is also shown in
            ' txt_ID.
            id = f.IDs(f.CurrentIndex)
            Assert.Equal(CStr(id), f.Controls("txt_ID").Text)
        End Using
        Using f As New frm_EditWorkSource
            f.InitData(id)
            Assert.Equal(name, f.Controls("txt_Descr").Text)
            ' A loaded record starts read-only, so EnableFields(True) is needed before the
            ' description can change.
            Assert.True(CType(f.Controls("txt_Descr"), System.Windows.Forms.TextBox).ReadOnly)
            f.EnableFields(True)
            f.Controls("txt_Descr").Text = name & " Β"
            Assert.True(f.SaveRecord())
        End Using
        Using f As New frm_EditWorkSource
            ' A third, fresh form proves that the change was stored, not just held by the form.
            f.InitData(id)
            Assert.Equal(name & " Β", f.Controls("txt_Descr").Text)
        End Using
        Provide_Data.DeleteSqlWorkSource(id)
    End Sub

End Class
