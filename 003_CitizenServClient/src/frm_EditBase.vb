''' <summary>
''' Base form of the edit forms: the record toolbar (Toolbar1) and the image list the designers
''' fill. A subclass keeps its own IDs and CurrentIndex, overrides EnableFields and SaveRecord and
''' handles Toolbar1.ButtonClick.
''' </summary>
Public Class frm_EditBase

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' New, Edit and Delete follow the user's rights.
    ''' </summary>
    Public Sub Read_Actions()
        ' Each subclass's InitData calls this, so the user's rights are applied again on every
        ' load, including rights checked later through bt_New.Enabled and bt_Edit.Enabled.
        Toolbar1.NewEnabled = API.HasAction(API.Actions.NewRecord)
        Toolbar1.EditEnabled = API.HasAction(API.Actions.EditRecord)
        Toolbar1.DeleteEnabled = API.HasAction(API.Actions.DeleteRecord)
    End Sub

    ''' <summary>
    ''' The base version only toggles Save. Subclasses override it to also lock their inputs, and
    ''' CheckForChanges reaches those overrides through this virtual call.
    ''' </summary>
    Public Overridable Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
    End Sub

    ''' <summary>
    ''' The default reports success without storing anything. The overrides do the writing and
    ''' return False after showing their own error.
    ''' </summary>
    Public Overridable Function SaveRecord() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' While the fields are open for editing, asks whether to save before the record changes.
    ''' </summary>
    Public Sub CheckForChanges()
        ' SaveEnabled is used as the edit-mode flag because every EnableFields override sets it
        ' together with the inputs' ReadOnly state.
        If Toolbar1.SaveEnabled Then
            If MessageBox.Show("Να αποθηκευτούν οι αλλαγές;", "Αποθήκευση...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Calls the subclass override, which shows its own message if the save fails.
                SaveRecord()
            End If
            ' The fields are locked whatever the answer, so the next record shown starts read-only
            ' unless it is opened again.
            EnableFields(False)
        End If
    End Sub

End Class

''' <summary>
''' The record toolbar of the edit forms: raises ButtonClick with the tag of the button pressed and
''' shows the current record of TotalRec.
''' </summary>
Public Class EditToolbar
    Inherits UserControl

    ''' <summary>
    ''' Carries the ButtonTag of the pressed button; the forms route it through a single Select
    ''' Case.
    ''' </summary>
    Public Event ButtonClick(ByVal sTag As API.ButtonTag)
    ''' <summary>
    ''' Public so the forms can read each button's Enabled state directly, for example bt_Edit
    ''' before opening fields on F2.
    ''' </summary>
    Public bt_First, bt_Previous, bt_Next, bt_Last, bt_New, bt_Edit, bt_Delete, bt_Save, bt_Search, bt_Help, bt_Close As Button
    Private lbl_Rec As New Label
    ''' <summary>
    ''' The total count and the zero-based current index that lbl_Rec displays.
    ''' </summary>
    Private m_Total, m_Current As Integer

    Public Sub New()
        Dim Panel As New FlowLayoutPanel
        Panel.Dock = DockStyle.Fill
        ' With wrapping off, all buttons stay on one row and overflow is clipped rather than moved
        ' to a second row.
        Panel.WrapContents = False
        ' The order of the Add calls sets the left-to-right layout, which puts lbl_Rec between
        ' Previous and Next.
        bt_First = Add(Panel, "|<", API.ButtonTag.tagFirst)
        bt_Previous = Add(Panel, "<", API.ButtonTag.tagPrevious)
        lbl_Rec.AutoSize = True
        ' The top margin of 8 moves the label down to sit level with the buttons' text.
        lbl_Rec.Margin = New Padding(3, 8, 3, 0)
        Panel.Controls.Add(lbl_Rec)
        bt_Next = Add(Panel, ">", API.ButtonTag.tagNext)
        bt_Last = Add(Panel, ">|", API.ButtonTag.tagLast)
        bt_New = Add(Panel, "Νέα", API.ButtonTag.tagNew)
        bt_Edit = Add(Panel, "Αλλ.", API.ButtonTag.tagEdit)
        bt_Delete = Add(Panel, "Διαγρ.", API.ButtonTag.tagDelete)
        bt_Save = Add(Panel, "Αποθ.", API.ButtonTag.tagSave)
        bt_Search = Add(Panel, "Αναζ.", API.ButtonTag.tagSearch)
        bt_Help = Add(Panel, "?", API.ButtonTag.tagHelp)
        bt_Close = Add(Panel, "X", API.ButtonTag.tagClose)
        Controls.Add(Panel)
        Dock = DockStyle.Top
    End Sub

    Private Function Add(ByVal Panel As FlowLayoutPanel, ByVal Text As String, ByVal Tag As API.ButtonTag) As Button
        Dim bt As New Button
        bt.Text = Text
        ' The Tag holds the ButtonTag that the shared lambda reads back from the sender, so one
        ' handler body serves every button.
        bt.Tag = Tag
        bt.AutoSize = True
        bt.AutoSizeMode = AutoSizeMode.GrowAndShrink
        ' Zero margin and padding, together with GrowAndShrink, pack the buttons as tightly as
        ' their text allows.
        bt.Margin = New Padding(0)
        bt.Padding = New Padding(0)
        AddHandler bt.Click, Sub(s As Object, e As EventArgs) RaiseEvent ButtonClick(CType(CType(s, Button).Tag, API.ButtonTag))
        Panel.Controls.Add(bt)
        Return bt
    End Function

    Public Property NewEnabled() As Boolean
        Get
            Return bt_New.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_New.Enabled = value
        End Set
    End Property
    Public Property EditEnabled() As Boolean
        Get
            Return bt_Edit.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Edit.Enabled = value
        End Set
    End Property
    Public Property DeleteEnabled() As Boolean
        Get
            Return bt_Delete.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Delete.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' Besides enabling the button, this value tells CheckForChanges that the fields are open for
    ''' editing.
    ''' </summary>
    Public Property SaveEnabled() As Boolean
        Get
            Return bt_Save.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Save.Enabled = value
        End Set
    End Property
    Public Property HelpEnabled() As Boolean
        Get
            Return bt_Help.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Help.Enabled = value
        End Set
    End Property
    Public Property FirstEnabled() As Boolean
        Get
            Return bt_First.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_First.Enabled = value
        End Set
    End Property
    Public Property PreviousEnabled() As Boolean
        Get
            Return bt_Previous.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Previous.Enabled = value
        End Set
    End Property
    Public Property NextEnabled() As Boolean
        Get
            Return bt_Next.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Next.Enabled = value
        End Set
    End Property
    Public Property LastEnabled() As Boolean
        Get
            Return bt_Last.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Last.Enabled = value
        End Set
    End Property

    Public Property TotalRec() As Integer
        Get
            Return m_Total
        End Get
        Set(ByVal value As Integer)
            ' Both setters redraw the label right away, so the forms can set the total and the
            ' index in either order.
            m_Total = value
            ShowRec()
        End Set
    End Property
    ''' <summary>
    ''' Zero-based index of the shown record; -1 for a new one.
    ''' </summary>
    Public Property CurrentRecord() As Integer
        Get
            Return m_Current
        End Get
        Set(ByVal value As Integer)
            m_Current = value
            ShowRec()
        End Set
    End Property
    Private Sub ShowRec()
        ' With m_Current 0 and m_Total 5 the label shows "1 / 5"; with -1 it shows "* / 5".
        lbl_Rec.Text = IIf(m_Current < 0, "*", CStr(m_Current + 1)) & " / " & m_Total
    End Sub
End Class
