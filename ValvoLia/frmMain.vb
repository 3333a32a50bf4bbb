' Declares the state of a form class derived from LORVATRO.UI.frmUImain, with no methods of its
' own. It holds Boolean flags, strings, points, untyped ArrayLists, FTP directory and file
' objects, and enum-like mode values. It also holds WithEvents references to split containers,
' menus, context menus, list view columns, buttons, labels, a progress bar and a timer. The Net
' alias lets these fields name LORVATRO.NET types with a short prefix.
#Region "Imports"

Imports LORVATRO.UI
Imports Net = LORVATRO.NET

#End Region

Public Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain


#Region "Declarations and properties"
    ''' <summary>
    ''' The field has the same name as its type, so inside this class the bare name frmStart means
    ''' the field, not the form type.
    ''' </summary>
    Dim frmStart As frmStart
    ''' <summary>
    ''' Fields declared with Dim at class level are Private. Until code assigns them, Booleans are
    ''' False, numbers are zero and object fields are Nothing.
    ''' </summary>
    Dim change As Boolean
    Dim listener As Boolean
    Dim POST As Boolean
    ''' <summary>
    ''' Interval is a Double, so it can hold fractional values, unlike the Integer and Int32
    ''' counters near it.
    ''' </summary>
    Dim Interval As Double
    Dim bResize As Boolean
    Dim bResizeHor As Boolean
    ''' <summary>
    ''' Point is a value type, so these two hold (0,0) until they are assigned and are never
    ''' Nothing.
    ''' </summary>
    Dim pResize As Point
    Dim pResizeHor As Point
    Dim useFireWall As Boolean
    Dim prBarValue As Int32
    Dim OpenNewCard As Boolean
    Dim IsJSONPGet As Boolean
    Dim Unicode As Boolean

    Dim LocalSetting As String
    Dim LocalURLStorage As String
    ''' <summary>
    ''' An array declared without bounds is Nothing until it is assigned or given a size with ReDim,
    ''' so any indexing before then throws.
    ''' </summary>
    Dim Lorvatro_H() As ZensaLin.HTTPheaders
    Dim LORVATRO_I As ValvoLia.cnet.LORVATROInfo

    ''' <summary>
    ''' ArrayList stores items as Object, so each item read back must be cast to its real type, and
    ''' a wrong cast fails only at run time.
    ''' </summary>
    Dim aArrayListURL As ArrayList

    Dim LogDirectory As String

    Dim OpenConfigurationFileDialogLastPath As String

    ''' <summary>
    ''' Among the non-control fields, this is the only one declared Public, so code outside the form
    ''' can read or replace it.
    ''' </summary>
    Public aLORVATRO_I As System.Collections.ArrayList
    Dim aLORVATRO_H As System.Collections.ArrayList
    Dim aLORVATRO_R As System.Collections.ArrayList

    ''' <summary>
    ''' These two strings are Nothing, not empty, until they are set, so calling string members on
    ''' them before that throws.
    ''' </summary>
    Dim pLicence As String
    Dim pProduct As String
    Dim frm As frmHeaders

    Private pMode As eMode

    Dim pMethod As eMethod


    Dim bConn As Boolean

    Dim aFTP As ArrayList
    Dim aFTPdir As ArrayList
    Dim aFTPfile As ArrayList
    ''' <summary>
    ''' Net is the alias from the Imports block, so Net.myftpDir and Net.myftpFile resolve to types
    ''' in LORVATRO.NET.
    ''' </summary>
    Dim cFTP As Net.myftpDir
    Dim cFTPfile As Net.myftpFile

    Dim pTransfer As eTransfer
    Dim pBar As eBar

    Dim pCharset As String
    Dim pLastUri As String
    Dim pLastTab As TabPage
    Dim bCanChangePort As Boolean

    ''' <summary>
    ''' The leading underscore follows the usual naming for a property's backing field. Its default
    ''' value is 0.
    ''' </summary>
    Dim _zoomLevel As Integer

    ''' <summary>
    ''' AutoCompleteStringCollection is the string list that WinForms text and combo controls read
    ''' for auto-complete suggestions. It stays Nothing until an instance is created.
    ''' </summary>
    Dim urlList As AutoCompleteStringCollection

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses. Assigning a new
    ''' control to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents prBar As ProgressBar
    Friend WithEvents lblInfo As Label
    Friend WithEvents lstInfo As ListView
    Friend WithEvents comMethod As ComboBox
    Friend WithEvents numRepeat As TextBox
    Friend WithEvents lblRepeat As LORVATRO.UI.EPOlabel
    ''' <summary>
    ''' These ColumnHeader fields belong to a ListView's column list, and their order in that list
    ''' sets the column order.
    ''' </summary>
    Friend WithEvents colSend As ColumnHeader
    Friend WithEvents colReceived As ColumnHeader
    Friend WithEvents colDescription As ColumnHeader
    Friend WithEvents colResponse As ColumnHeader
    Friend WithEvents colDiff As ColumnHeader
    Friend WithEvents lblHeaders As LinkLabel
    Friend WithEvents tab__0 As LORVATRO.UI.EPOtabPage
    Friend WithEvents ContextMenuClear As ContextMenuStrip
    Friend WithEvents ClientSideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ServerSideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuMain As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddXMLFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents OpenConfigurationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveConfigurationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents SaveProgramLogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ActionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents POSTToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents POSTAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GETToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents ClearToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents ModifySendHeadersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripSeparator
    Friend WithEvents ImportWSDLFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientSideToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ServeSideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DefaultSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TemplatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HTTPStatusCodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents SendFeedbackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LicenseAgreementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripSeparator
    Friend WithEvents EnterLicenseCodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RequestActivationCodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnterActivationCodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents received_tab__0 As TabPage
    Friend WithEvents btnPost As LORVATRO.UI.EPObutton
    Friend WithEvents SplitContainerMain As SplitContainer
    Friend WithEvents lblAdvert As LinkLabel
    Friend WithEvents cmnuitemLog As ContextMenuStrip
    Friend WithEvents itemLog As ToolStripMenuItem
    Friend WithEvents colRank As ColumnHeader
    Friend WithEvents btnCreateWSDL As LORVATRO.UI.EPObutton
    Friend WithEvents toolCreateWSDLfile As ToolStripMenuItem
    Friend WithEvents ContextMenuPost As ContextMenuStrip
    Friend WithEvents menuPost As ToolStripMenuItem
    Friend WithEvents menuPostAll As ToolStripMenuItem
    Friend WithEvents ContextMenuCreateWSDL As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemCreateWSDL As ToolStripMenuItem
    Friend WithEvents ContextMenuGet As ContextMenuStrip
    Friend WithEvents ToolStripMenuGet As ToolStripMenuItem
    Friend WithEvents ToolStripMenuGetCreateWSDL As ToolStripMenuItem
    Friend WithEvents ContextMenuStripImportWSDL As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemWSDLImport As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemResponse As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As ToolStripSeparator
    Friend WithEvents EPOXMLConnectorEXCToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBoxLORVATRO As PictureBox
    Friend WithEvents labelOtherMethods As LORVATRO.UI.EPOlabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ToolStripMenuItemXSD As ToolStripMenuItem
    Friend WithEvents btnEXC As LORVATRO.UI.EPObutton
    Friend WithEvents ContextMenuEXC As ContextMenuStrip
    Friend WithEvents EXCIntegrationWizardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CustomWSDLCreationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TalvoZoToolStripMenuItem1 As ToolStripMenuItem
    ''' <summary>
    ''' Unlike the Friend controls, the timer is Private. It is a System.Timers.Timer, so Elapsed
    ''' runs on a thread-pool thread unless SynchronizingObject is set. Touching controls from that
    ''' handler then needs Invoke.
    ''' </summary>
    Private WithEvents Timer1 As System.Timers.Timer

#End Region


#End Region

End Class
