' Holds the control's child fields: a rich text box and two labels, declared WithEvents so Handles
' clauses can bind their events.
Imports SCIDE_SQLEXPRESS.LORVATRO.FlowControls
Imports SCIDE_SQLEXPRESS.LORVATRO.SimpleTagger
Imports System.Data.SqlClient
Imports LORVATRO
Imports System.Drawing
Imports LORVATRO.BASE64
Imports LORVATRO.FILE
Imports LORVATRO.XML
Imports System.CodeDom.Compiler
Imports LORVATRO.SQL
Imports System.Data.SqlTypes

Partial Public Class EPOrichtextBoxXML2
    Inherits UserControl

#Region "Verstecke Elemente"
    ''' <summary>
    ''' Public, so outside code can reach the text box directly.
    ''' </summary>
    Public WithEvents rtx As RichTextBox
#End Region
    Private WithEvents numberLabel As Label

    Private WithEvents numberLabel2 As System.Windows.Forms.Label
End Class
