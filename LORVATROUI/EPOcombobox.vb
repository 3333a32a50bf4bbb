''' <summary>
''' Combo box of the LORVATRO.UI look: a ComboBox on a frame coloured ColorBB. Written from its
''' callers (frmUI, frmSystemInfo, frmCharset).
''' </summary>
Public Class EPOcombobox
    Inherits UserControl

    Private com As New ComboBox
    Private pButtonColor As Color = EPOcolors.backColorControlsDark
    Private pColorBB As Color = EPOcolors.backColorControls
    Private pCaption As String = ""

    Public Sub New()
        MyBase.New()
        com.Dock = DockStyle.Fill
        com.FlatStyle = FlatStyle.Flat
        Me.Controls.Add(com)
        ' Starts from pColorBB so the frame matches what ColorBB returns before any caller sets
        ' it.
        Me.BackColor = pColorBB
    End Sub

    Public Property ComboVisible() As Boolean
        Get
            Return com.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Hides only the inner ComboBox; the control itself stays and shows its ColorBB
            ' background in its place.
            com.Visible = value
        End Set
    End Property

    Public Property ButtonColor() As Color
        Get
            Return pButtonColor
        End Get
        Set(ByVal value As Color)
            pButtonColor = value
        End Set
    End Property

    ''' <summary>
    ''' Background of the list field; frmUI sets it to the active or unactive colour.
    ''' </summary>
    Public Property Color() As Color
        Get
            Return com.BackColor
        End Get
        Set(ByVal value As Color)
            com.BackColor = value
        End Set
    End Property

    Public Property ColorBB() As Color
        Get
            Return pColorBB
        End Get
        Set(ByVal value As Color)
            pColorBB = value
            ' Both are set so the getter and the painted frame keep the same colour.
            Me.BackColor = value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return pCaption
        End Get
        Set(ByVal value As String)
            pCaption = value
        End Set
    End Property

    Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            ' Gives the inner combo's own collection, so items added here appear in the drop-down
            ' at once.
            Return com.Items
        End Get
    End Property

    Public Property SelectedIndex() As Integer
        Get
            Return com.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            ' Passed straight through: -1 clears the selection, and any other value outside the
            ' items throws ArgumentOutOfRangeException.
            com.SelectedIndex = value
        End Set
    End Property

    Public Property SelectedItem() As Object
        Get
            Return com.SelectedItem
        End Get
        Set(ByVal value As Object)
            ' A value not among the items is ignored, so the previous selection stays.
            If com.Items.Contains(value) Then com.SelectedItem = value
        End Set
    End Property

    Public Overrides ReadOnly Property Focused() As Boolean
        Get
            ' The focus sits on the inner combo, not on this UserControl, so the combo's state is
            ' the one reported.
            Return com.Focused
        End Get
    End Property

End Class
