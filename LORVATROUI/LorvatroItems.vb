' Menu items of the LORVATRO.UI look beside LorvatroItemStart. The program's designer declares
' them (frmMain) and handles only their Click, which MenuItem raises.

Public Class lorvatroItem1
    Inherits System.Windows.Forms.MenuItem
End Class

Public Class LorvatroItem2
    Inherits System.Windows.Forms.MenuItem
End Class

Public Class LorvaTroItemEnd
    Inherits System.Windows.Forms.MenuItem
End Class
