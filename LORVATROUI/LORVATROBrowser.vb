''' <summary>
''' Stand-in for the folder and file browser panel of the program's Directory tab, written from its
''' caller (frmMain.ControlTabDirectory): it keeps the mode, the drive, the application folder and
''' whether the tree is shown, but its TreeView is never filled, so nothing can be browsed in it.
''' </summary>
Public Class LORVATROBrowser
    Inherits UserControl

    Public Enum eMODE
        FileSelect
    End Enum

    Private pMODE As eMODE = eMODE.FileSelect
    Private pDrive As String
    Private pAppPath As String
    Private tree As New TreeView

    Public Sub New()
        MyBase.New()
        tree.Dock = DockStyle.Fill
        Me.Controls.Add(tree)
    End Sub

    Public Property MODE() As eMODE
        Get
            Return pMODE
        End Get
        Set(ByVal value As eMODE)
            pMODE = value
        End Set
    End Property

    Public Property controlVisible() As Boolean
        Get
            Return tree.Visible
        End Get
        Set(ByVal value As Boolean)
            tree.Visible = value
        End Set
    End Property

    Public Property Drive() As String
        Get
            Return pDrive
        End Get
        Set(ByVal value As String)
            pDrive = value
        End Set
    End Property

    Public Property AppPath() As String
        Get
            Return pAppPath
        End Get
        Set(ByVal value As String)
            pAppPath = value
        End Set
    End Property

End Class
