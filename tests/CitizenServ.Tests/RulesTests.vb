' Rules of the DAL and BLL that need no database.
Public Class RulesTests

    <Fact>
    Public Sub AFM_IsValid_ChecksLengthAndCheckDigit()
        ' The cases are one valid number, the same number with its last digit changed, eight
        ' digits, and a letter in the last place.
        Assert.True(Globals.AFM_IsValid("090000045"))
        Assert.False(Globals.AFM_IsValid("090000046"))
        Assert.False(Globals.AFM_IsValid("09000004"))
        Assert.False(Globals.AFM_IsValid("09000004A"))
    End Sub

    <Fact>
    Public Sub EncryptText_RoundTripsThroughDecryptText()
        Dim enc As String = Globals.EncryptText("admin")
        ' The exact encoded form is pinned, so any change to EncryptText fails here, and
        ' DecryptText must turn it back into the plain text.
        Assert.Equal("66#69#72#6E#73#", enc)
        Assert.Equal("admin", Globals.DecryptText(enc))
    End Sub

    <Fact>
    Public Sub Constring_EncodesOnlyTheSecretParts()
        ' The encoded string must hide the database name but keep Connect Timeout readable at its
        ' end, and decoding must give back the exact original.
        Dim plain As String = "Server=127.0.0.1,1433;Database=CitizenServ;User ID=sa;Password=pw;Connect Timeout=5"
        Dim enc As String = Globals.Encrypt_Constring(plain)
        Assert.DoesNotContain("CitizenServ", enc)
        Assert.EndsWith(";Connect Timeout=5", enc)
        Assert.Equal(plain, Globals.Decrypt_Constring(enc))
    End Sub

    <Fact>
    Public Sub BR_SaveData_RefusesEmptyObjectsBeforeAnyDatabaseCall()
        ' This test calls no TestDb.Use, and each Save_Data must throw its validation message.
        Dim ex As ApplicationException
        ex = Assert.Throws(Of ApplicationException)(Sub() BR_WorkSource.Save_Data(New Table_TwoFields()))
        Assert.Contains("'Περιγραφή'", ex.Message)
        ex = Assert.Throws(Of ApplicationException)(Sub() BR_Folder.Save_Data(New Folder()))
        Assert.Contains("'Περιγραφή'", ex.Message)
        ex = Assert.Throws(Of ApplicationException)(Sub() BR_WResponsible.Save_Data(New WResponsible()))
        Assert.Contains("'Ονοματεπώνυμο'", ex.Message)
        ' A blank work request names both of its required fields in one message.
        ex = Assert.Throws(Of ApplicationException)(Sub() BR_WorkRequest.Save_Data(New WorkRequest()))
        Assert.Contains("'Θέμα'", ex.Message)
        Assert.Contains("'Τύπος Αιτήματος'", ex.Message)
    End Sub

End Class
