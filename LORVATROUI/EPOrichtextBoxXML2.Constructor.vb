' Constructor and disposal part of a user control that holds two rich text editors (rtx and rtx2),
' each with a line-number label. The constructor switches off URL detection in both editors, sizes
' the labels from the editor fonts, and subscribes to the find, replace and close events of
' frmFind. Dispose removes those same subscriptions.
Imports System.ComponentModel
Imports SCIDE
Imports ScintillaNET
Imports ScintillaNET.Util.Utils
Imports LORVATRO.Var.Utils
Imports Var

Partial Public Class EPOrichtextBoxXML2
    Inherits System.Windows.Forms.UserControl

    Public FileNameCaption$ = ""
    Public eTabType As enmTabType = enmTabType.client

    Private rtbTemp As New RichTextBox

    Private pShowEditor As Boolean = True
    Dim enmXMLType As enmContentType = enmContentType.txt


#Region " BUG ! "
    'http://stackoverflow.com/questions/15752923/richtextbox-displaying-htmllink-line-breaks-incorrectly
#End Region


    Dim pCanOpenFind As Boolean = True ' zum Öffnen des Dialogs, siehe unten find...

    Public IsEmpty As Boolean = False
    Dim pRatio As Integer = 3
    Dim pActive As Boolean = False
    Dim pXMLEPOTab As New SharedClassClasses.XMLEPOTab
    Dim bXSLT As Boolean = False

    Dim bTransformation As Boolean = False
    Dim pStrOriginalFile As String = ""
    Dim pShowUndoLeft As Boolean = True
    Dim pShowUndoRight As Boolean = True

    Dim pshowMenu As Boolean = True



    Private bInitialite As Boolean = True

    'Required by the Control Designer


    Public Sub New()

        ' bInitialite stays True for the whole constructor, including InitializeComponent and the
        ' XSLT assignment, and is cleared only on its last line.
        bInitialite = True
        InitializeComponent()

        rtx.DetectUrls = False
        rtx2.DetectUrls = False
        ' Each label takes its editor's font family, one size up. For example, a 10 pt editor
        ' gives an 11.019 pt label.
        numberLabel.Font = New Font(rtx.Font.FontFamily, rtx.Font.Size + 1.019F)
        numberLabel2.Font = New Font(rtx2.Font.FontFamily, rtx2.Font.Size + 1.019F)

        ' Dispose removes these handlers using the same AddressOf targets. If they stayed
        ' attached, frmFind's events would keep holding delegates to this control.
        AddHandler frmFind.myFind, AddressOf myFind
        AddHandler frmFind.myReplace, AddressOf myReplace
        AddHandler frmFind.myClosed, AddressOf myClosed
        rtx.BorderStyle = BorderStyle.None


        XSLT = False


        If SharedVariables.Shareware Then

        End If
        bInitialite = False
    End Sub

    ' Clean up any resources being used.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Handlers and components are released only when disposing is True, meaning an explicit
        ' Dispose call.
        If disposing Then
            RemoveHandler frmFind.myFind, AddressOf myFind
            RemoveHandler frmFind.myReplace, AddressOf myReplace
            RemoveHandler frmFind.myClosed, AddressOf myClosed
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If

        ' The base control's disposal runs in both cases.
        MyBase.Dispose(disposing)
    End Sub


End Class ' EPOrichtextBox
