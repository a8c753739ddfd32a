''' <summary>
''' A text box with a lookup button: the button (or F4) opens frm_LookUp for the table given to
''' Init, and the chosen row sets BoundText and BoundID.
''' </summary>
Public Class TorlafenSelectTextBox
    Inherits UserControl

    Public Event BoundIDChanged(ByVal sender As Object, ByVal e As EventArgs)
    Friend WithEvents TextBox As New TextBox
    Friend WithEvents bt_Select As New Button
    Private m_BoundID As Object = Nothing
    Private m_Table As String = "", m_Double As Boolean, m_Param As String = ""

    Public Sub New()
        bt_Select.Text = "..."
        bt_Select.Width = 28
        bt_Select.Padding = New Padding(0)
        bt_Select.Dock = DockStyle.Right
        TextBox.Dock = DockStyle.Fill
        TextBox.ReadOnly = True
        TextBox.BackColor = SystemColors.Window
        Controls.Add(TextBox)
        Controls.Add(bt_Select)
        Height = TextBox.PreferredHeight
    End Sub

    ''' <summary>
    ''' pTable names the frm_LookUp list, pDouble shows two columns as the text, pParam is handed
    ''' on to the list (for example the category of the kinds).
    ''' </summary>
    Public Sub Init(ByVal pTable As String, ByVal pDouble As Boolean, ByVal pFilter As String, ByVal pOrder As String, ByVal pParam As String)
        m_Table = pTable
        m_Double = pDouble
        m_Param = pParam
    End Sub

    Public Property BoundText() As String
        Get
            Return TextBox.Text
        End Get
        Set(ByVal value As String)
            TextBox.Text = value
        End Set
    End Property

    Public Property BoundID() As Object
        Get
            Return m_BoundID
        End Get
        Set(ByVal value As Object)
            m_BoundID = value
            RaiseEvent BoundIDChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Shows a stored record's key and its text.
    ''' </summary>
    Public Sub SetBound(ByVal pID As Object, ByVal pText As Object)
        BoundText = "" & pText
        BoundID = pID
    End Sub

    Public Property [ReadOnly]() As Boolean
        Get
            Return Not bt_Select.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Select.Enabled = Not value
        End Set
    End Property

    Private Sub bt_Select_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_Select.Click
        If m_Table = "" Then Exit Sub
        Dim frm As New frm_LookUp
        frm.Init(m_Table, "", m_Double, m_Param)
        If frm.ShowDialog(Me.FindForm) = DialogResult.OK Then
            BoundText = frm.RetText
            BoundID = frm.RetID
        End If
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox.KeyDown
        If e.KeyCode = Keys.F4 And bt_Select.Enabled Then
            bt_Select_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete And bt_Select.Enabled Then
            BoundText = ""
            BoundID = Nothing
        End If
    End Sub
End Class
