''' <summary>
''' Folder and file browser panel of the program's Directory tab. Written from its caller
''' (frmMain.ControlTabDirectory): the mode, the drive and the application folder it starts from,
''' and whether the tree is shown.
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
