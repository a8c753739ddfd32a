''' <summary>
''' Lets the user repair stored file paths for picture records. A caller passes a DataSet whose
''' first table is bound to the grid, and the user picks a replacement file for each row through a
''' column button. Saving writes every chosen path back to the Torlafen_Pic table. The Fixed
''' column's image index marks each row's state: 0 means unresolved and 1 means a New_FilePath is
''' set. A replacement must keep the old base file name, and it is also applied to every row with
''' the same FilePath text.
''' </summary>
Public Class frm_DigitalFiles_Fix_FilePath
    Private Ds_FilePaths As DataSet
    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Must run before the form is used, since the grid has no data source until table 0 of the
    ''' passed DataSet is bound here.
    ''' </summary>
    Public Sub Init_Data(ByVal pDs As DataSet)
        Ds_FilePaths = New DataSet
        Ds_FilePaths = pDs
        GridEX1.DataSource = Ds_FilePaths.Tables(0)
        ' Resets every loaded row's marker to the unresolved image.
        For i As Integer = 0 To GridEX1.RowCount - 1
            GridEX1.GetRow(i).Cells("Fixed").ImageIndex = 0
        Next
    End Sub

    Private Sub ubt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Close.Click
        Me.Close()
    End Sub


    Private Sub GridEX1_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.ColumnButtonClick
        Dim myIndex As Integer
        Dim pGrdRow As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow

        Dim pOldFile As String = ""
        Dim pNewFile As String = ""
        ' Compares only the name without folder or extension, so "C:\old\a1.jpg" and
        ' "D:\new\a1.png" both give "a1" and are accepted.
        pOldFile = IO.Path.GetFileNameWithoutExtension(pGrdRow.Cells("FilePath").Text)

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.FileName = pOldFile
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            pNewFile = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            If pOldFile <> pNewFile Then
                MessageBox.Show("Αδύνατη επιλογή αρχείου. Το νέο αρχείο έχει διαφορετικό" & ControlChars.NewLine & _
                                "όνομα από το παλιό :   Νέο = " & pNewFile & ControlChars.NewLine & _
                                Space(36) & "Παλιό = " & pOldFile, "Αλλαγή Καταλόγου...", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else
                pGrdRow.Cells("New_FilePath").Text = OpenFileDialog1.FileName
                pGrdRow.Cells("New_FilePath").Value = OpenFileDialog1.FileName
                pGrdRow.Cells("Fixed").ImageIndex = 1

                Dim pGrdRow2 As Janus.Windows.GridEX.GridEXRow
                ' Copies the accepted path to every other row whose original FilePath text
                ' matches, skipping the clicked row by its position.
                For myIndex = 0 To GridEX1.RowCount - 1
                    If myIndex <> pGrdRow.Position Then
                        pGrdRow2 = GridEX1.GetRow(myIndex)
                        If pGrdRow2.Cells("FilePath").Text = pGrdRow.Cells("FilePath").Text Then
                            pGrdRow2.BeginEdit()
                            pGrdRow2.Cells("New_FilePath").Text = OpenFileDialog1.FileName
                            pGrdRow2.Cells("New_FilePath").Value = OpenFileDialog1.FileName
                            pGrdRow2.Cells("Fixed").ImageIndex = 1
                            pGrdRow2.EndEdit()
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ubt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Save.Click
        Dim myIndex As Integer
        Dim pGrdRow As Janus.Windows.GridEX.GridEXRow
        Dim pUpdate As String = ""
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            For myIndex = 0 To GridEX1.RowCount - 1
                pGrdRow = GridEX1.GetRow(myIndex)
                ' Rows with no replacement chosen are left untouched in the table.
                If pGrdRow.Cells("New_FilePath").Text <> "" Then
                    ' Single quotes are doubled so the path fits inside an SQL string literal.
                    ' File_Type is the upper-cased extension without its dot, so "photo.jpg" gives
                    ' "JPG".
                    pUpdate = "update Torlafen_Pic set File_Path = '" & pGrdRow.Cells("New_FilePath").Text.Replace("'", "''") & "', " & _
                              "File_Type = '" & System.IO.Path.GetExtension(pGrdRow.Cells("New_FilePath").Text).Replace(".", "").ToUpper.Replace("'", "''") & "' where Pic_ID = " & pGrdRow.Cells("Pic_ID").Text
                    ' Each row is sent as its own statement. If one fails, the loop stops and the
                    ' form stays open, and updates sent before the failure are not undone here.
                    CitizenServ.DAL.Globals.SetDataSet(pUpdate)
                End If
            Next
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show("Οι εγγραφές ενημερώθηκαν επιτυχώς.", "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As System.Exception
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ενημέρωσει των εγγραφών." & ControlChars.NewLine & _
                            "[" & ex.Message & "]", "Αποθήκευση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' Reapplies the resolved marker whenever a row is formatted, so rows with a New_FilePath
        ' keep image 1.
        If e.Row.Cells("New_FilePath").Text <> "" Then
            e.Row.Cells("Fixed").ImageIndex = 1
        End If
    End Sub
End Class
