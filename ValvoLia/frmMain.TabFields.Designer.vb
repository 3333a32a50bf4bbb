Imports LORVATRO.UI
Imports LORVATRO.XMLProtocolModule

Partial Class frmMain

    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents tabControlSend As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents LorvatroRichtextBox2 As LORVATRO.UI.LORVATROSourceControl
    Friend WithEvents MenuItem49 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnClear As LORVATRO.UI.EPObutton
    Friend WithEvents btnCloseXML As LORVATRO.UI.EPObutton
    Friend WithEvents numTimeout As System.Windows.Forms.TextBox
    Friend WithEvents numPort As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenConfig As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem50 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem52 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem53 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem54 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem59 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem58 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents lblTimeout As LORVATRO.UI.EPOlabel
    Friend WithEvents lblPort As LORVATRO.UI.EPOlabel
    Friend WithEvents lbtnSaveAS As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem55 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem56 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents menuStop As LORVATRO.UI.LorvaTroItemEnd
    Friend WithEvents MenuItem51 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents rtxtSendRequest As LORVATRO.UI.LORVATROSourceControl
    Friend WithEvents rtxReceivedRequest As LORVATRO.UI.LORVATROSourceControl
End Class
