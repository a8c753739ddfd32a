' Holds client-wide shared state and helpers for the forms: button tag and action enums, the
' connection mode, the logged-in user's ID and granted actions, a rights check against that list,
' and a launcher for per-form help pages.
Imports CitizenServ.BLL
Imports CitizenServ.Objects
Imports CitizenServ.DAL

Public Class API

    Public Enum ButtonTag
        tagClose
        tagNew
        tagEdit
        tagDelete
        tagFirst
        tagPrevious
        tagNext
        tagLast
        tagSave
        tagPrint
        tagSearch
        tagHelp
    End Enum

    ''' <summary>
    ''' The rights the forms test with HasAction: Torlafen_Action numbers.
    ''' </summary>
    Public Enum Actions
        ''' <summary>
        ''' Several names share each value, so any alias passed to HasAction tests the same
        ''' ActionID; for example Edit and Modify_Aitisi_Paralavi both check 6.
        ''' </summary>
        DeleteRecord = 0
        Delete_Record = 0
        Delete = 0
        Delete_Dhmoi = 0
        Delete_Aitisi_Paralavi = 0
        NewRecord = 5
        New_Record = 5
        [New] = 5
        Add_Aitisi_Paralavi = 5
        EditRecord = 6
        Edit_Record = 6
        Edit = 6
        Modify_Aitisi_Paralavi = 6
    End Enum

    Public Enum Citizen_Actions
        User_Settings = 1
    End Enum

    Public Shared ConnectionMode As String = "DATABASE"
    Public Shared UserID As Integer = -1
    Public Shared UserActions As ActionCollection

    ''' <summary>
    ''' Scans the list and returns True on the first match; until UserActions is loaded it returns
    ''' False, so every right reads as denied.
    ''' </summary>
    Public Shared Function HasAction(ByVal ActionID As Integer) As Boolean
        If UserActions Is Nothing Then
            Return False
        End If

        Dim i As Integer
        For i = 0 To UserActions.Count - 1
            If UserActions.Item(i).ActionID = ActionID Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Shared Sub ShowHelp(ByVal FormName As String)
        Dim strPath As String
        Dim strPathDirectory As String

        Try
            strPath = IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
            ' Builds <exe folder>\Help\<FormName>.htm; a missing page silently does nothing, and
            ' other errors are shown in a message box.
            strPathDirectory = String.Concat(strPath, "\Help\", FormName, ".htm")
            If IO.File.Exists(strPathDirectory) Then
                System.Diagnostics.Process.Start(strPathDirectory)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
