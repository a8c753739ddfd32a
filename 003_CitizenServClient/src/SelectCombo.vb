Partial Public Class SelectCombo
    Inherits System.Windows.Forms.UserControl

    Private mnButtonAreaWidth As Integer = 100
    Private mnMinControlWidth As Integer = 200
    Private mnMinControlHeight As Integer = 200

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    Private Sub SelectCombo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim strMsg As String = "Attempted to make SelectCombo user control too small."
        If Me.Size.Width < mnMinControlWidth Then
            Dim appEx As New ApplicationException(strMsg)
            appEx.Source = Me.ToString
        End If
        If Me.Size.Height < mnMinControlHeight Then
            Dim appEx As New ApplicationException(strMsg)
            appEx.Source = Me.ToString
        End If

        Dim nListBoxWidth As Integer
        ' Both lists get half of what the button column leaves; for example, a width of 352 gives
        ' CInt(0.5 * 252) = 126, and CInt rounds a half to the even number.
        nListBoxWidth = CInt(0.5 * (Me.Size.Width - mnButtonAreaWidth))
        lstSource.Size = New Size(nListBoxWidth, lstSource.Size.Height)
        lstTarget.Size = New Size(nListBoxWidth, lstSource.Size.Height)
        Dim nButtonWidth As Integer
        ' The buttons are centred in the gap between the lists, so 126 + (100 - 80) \ 2 = 136;
        ' every button is assumed to be as wide as btnAdd.
        nButtonWidth = nListBoxWidth + (mnButtonAreaWidth - btnAdd.Size.Width) \ 2
        btnAdd.Location = New Point(nButtonWidth, btnAdd.Location.Y)
        btnAddAll.Location = New Point(nButtonWidth, btnAddAll.Location.Y)
        btnRemove.Location = New Point(nButtonWidth, btnRemove.Location.Y)
        btnClear.Location = New Point(nButtonWidth, btnClear.Location.Y)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'Add the source item to the target list.
        '  Copy data from source to target
        '  Support multiple selection in list
        '  Leave item in source list
        Dim objItem As Object
        For Each objItem In lstSource.SelectedItems
            ' The item stays in the source list, so adding it again puts a duplicate in the
            ' target.
            lstTarget.Items.Add(objItem)
        Next
    End Sub

    Private Sub btnAddAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        'Add the source item to the target list.
        Dim objItem As Object
        ' Entries already in the target are copied again.
        For Each objItem In lstSource.Items
            lstTarget.Items.Add(objItem)
        Next
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'Remove the target selected items from the target list.
        For iIndex As Integer = lstTarget.SelectedItems.Count - 1 To 0 Step -1
            ' Removing shrinks SelectedItems, so walking it backwards keeps the remaining indexes
            ' valid.
            lstTarget.Items.Remove(lstTarget.SelectedItems(iIndex))
        Next
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        'Remove all items from the target list.
        lstTarget.Items.Clear()
    End Sub

    ''' <summary>
    ''' Indexes the target list, not the source list; an index outside the list throws.
    ''' </summary>
    Default Public ReadOnly Property SelectedItem(ByVal iIndex As Integer) As Object
        Get
            Return lstTarget.Items(iIndex)
        End Get
    End Property
    Public ReadOnly Property SelectedCount() As Integer
        Get
            Return lstTarget.Items.Count
        End Get
    End Property
    Public ReadOnly Property AvailableCount() As Integer
        Get
            Return lstSource.Items.Count
        End Get
    End Property
    Public Sub Add(ByVal objItem As Object)
        lstSource.Items.Add(objItem)
    End Sub

    Public ReadOnly Property AvailableItem(ByVal iIndex As Integer) As Object
        Get
            Return lstSource.Items(iIndex)
        End Get
    End Property

    Public Sub Clear()
        'Remove all items from the source and target lists.
        lstSource.Items.Clear()
        lstTarget.Items.Clear()
    End Sub

    Public Sub Add_Data(ByVal s As Object)
        Me.lstSource.Items.Add(s)
    End Sub
End Class
