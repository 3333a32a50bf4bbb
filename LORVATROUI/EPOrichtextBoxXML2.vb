' Declares the fields of a Windows Forms user control: three shared events, a WebBrowser
' reference, tables of XML Schema keywords and XML markup characters, file name slots, and the
' designer-style control fields. The controls include a RichTextBox, an XSLT text box with its
' label and open, refresh and edit buttons, many link labels, three split containers, an HTTP
' response text box, and two context menus. The menu items cover formatting, validation, Base64
' conversion, HTML encoding and XML or JSON transformations. Every control field is declared
' WithEvents, so Handles clauses can bind to it, and assigning a new object to such a field moves
' those handlers to that object.
Imports SharedClassClasses
Imports ScintillaNET.Style
Imports SCIDE
Imports VB = Microsoft.VisualBasic
Imports System.Environment
Imports ScintillaNET
Imports SomeUtils.html2text
Imports LORVATRO.UI.EPOrichtextBoxXML2
Imports LORVATRO.UI.EPOrichtextBoxXML
Imports LORVATRO.UI.EPOrichtextBox
Imports System.ComponentModel
Imports SomeUtils
Imports System.Security.Permissions
Imports MAIN.VAR
Imports System.Math
Imports WELRETRO.EPOXML
Imports EPOJSON
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports LORVATRO.UI.SCirypt

Partial Public Class EPOrichtextBoxXML2
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' These events are Shared, so they are raised on the class rather than on an instance. A
    ''' subscriber hears them from every EPOrichtextBoxXML2, and the class keeps each handler
    ''' delegate, and so its target object, alive until RemoveHandler detaches it.
    ''' </summary>
    Public Shared Event TextChangedLORVATRO As TextChangedLORVATROEventHandler
    Public Shared Event OpenXMLEditorEvent As OpenXMLEditorEventEventHandler
    Public Shared Event XSLTChangedLORVATRO As XSLTChangedLORVATROEventHandler

    ''' <summary>
    ''' Starts as Nothing, like every reference field here, until code assigns it.
    ''' </summary>
    Private WebBrowserObject As WebBrowser
    Private resultMessage As String

    ''' <summary>
    ''' Holds the built-in XML Schema type names plus two schema object class names, 43 entries in
    ''' all. The "" &amp; _ continuations only split literals across lines, so no entry is empty.
    ''' For example, "toke" &amp; "n" gives "token", "Name" &amp; "" gives "Name", and "Xm" &amp;
    ''' "lSchemaAttribute" gives "XmlSchemaAttribute". As a Public Shared array, one copy serves all
    ''' instances, and any code may overwrite its elements for all of them.
    ''' </summary>
    Public Shared keywords() As String = New String() {"anyURI", "base64Binary", "boolean", "byte", "date", "" & _
            "dateTime", "decimal", "double", "duration", "ENTITY", "float", "gDay", "gMonth", "gMonthDay" & _
            "", "gYear", "gYearMonth", "hexBinary", "ID", "IDREF", "integer", "int", "language", "long", "Name" & _
            "", "NCName", "negativeInteger", "NMTOKEN", "nonNegativeInteger", "nonPositiveInteger", "" & _
            "normalizedString", "NOTATION", "positiveInteger", "QName", "short", "string", "time", "toke" & _
            "n", "unsignedByte", "unsignedInt", "unsignedLong", "unsignedShort", "XmlSchemaElement", "Xm" & _
            "lSchemaAttribute"}
    ''' <summary>
    ''' Holds the four characters that open and close XML tags, end tags and processing
    ''' instructions. It is shared and writable in the same way as keywords.
    ''' </summary>
    Public Shared operators() As String = New String() {"<", "/", ">", "?"}

    ''' <summary>
    ''' Two file name slots, each paired with an _orig field below. All four start as Nothing, so
    ''' code that reads them before assignment must allow for that.
    ''' </summary>
    Private pFileName1 As String
    Private pFileName2 As String

    Private pFileName1_orig As String
    Private pFileName2_orig As String

    Private pFileEditor As String


    Private LocalSetting As String

    ''' <summary>
    ''' Follows the Windows Forms designer pattern: components added to this container are disposed
    ''' when the container is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents ToolStripMenuItemFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemValidate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemValidateXML As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' rtx2 is Public, while the other controls are Friend, so code outside this assembly can reach
    ''' this text box and attach to its events.
    ''' </summary>
    Public WithEvents rtx2 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents txtXSLT As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lblXSLT As System.Windows.Forms.Label
    Friend WithEvents LinkLabelSource As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelBrowser As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelTyp1 As System.Windows.Forms.Label
    Friend WithEvents LabelTyp2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelHide As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelHide1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelTyp3 As System.Windows.Forms.Label
    Friend WithEvents LabelTyp4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like every menu item here, this field only gets Click handling through Handles clauses or
    ''' AddHandler bound to whatever object it holds.
    ''' </summary>
    Friend WithEvents ToolStripMenuWithSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertToBase64ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CovertSelectedBase64ToStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSelectedBase64IntoFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtHttpResponse As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTMLUnicodeEncodingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTMLcharEncodingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JSONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemTransformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menustripAddPrefixNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearValuesFromElementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveXMLCommentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PutElementNamesIntoValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearValuesFromJSONElementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
