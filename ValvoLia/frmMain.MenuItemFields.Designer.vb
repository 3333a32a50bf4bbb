Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents MenuItem14 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem17 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem18 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem20 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem21 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents MenuItem22 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem23 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents MenuItem25 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem24 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents lblURL As LORVATRO.UI.EPOlabel
    Friend WithEvents Label1 As LORVATRO.UI.EPOlabel
    Friend WithEvents Label2 As LORVATRO.UI.EPOlabel
    Friend WithEvents MenuItem27 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem28 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents tabControlReceived As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents MenuItem19 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnMore As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem3 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem16 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem32 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents ttLORVATRO As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem33 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem4 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem15 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem26 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem2 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem31 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem34 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents menuBegin As LORVATRO.UI.LorvatroItemStart
    Friend WithEvents menuStop1 As LORVATRO.UI.LorvaTroItemEnd
    Friend WithEvents btnGet As LORVATRO.UI.EPObutton
    Friend WithEvents btnSaveConfig As LORVATRO.UI.EPObutton
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents rtxtSendHttpHeader As LORVATRO.UI.EPOgrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents rtxtReceivedHttpHeader As LORVATRO.UI.EPOgrid
    Friend WithEvents MenuItem37 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem38 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnView As LORVATRO.UI.EPObutton
    Friend WithEvents btnImportWSDL As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem40 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnConnect As LORVATRO.UI.EPObutton
    Friend WithEvents cmnuURL As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As LORVATRO.UI.LorvatroItem2

End Class
