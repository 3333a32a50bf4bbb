Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents CreateTMIWSDLFromEXCToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EXCIntegrationWizardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomWSDLCreationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TalvozoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateTMIWSDLFromEXCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents CreateTMIWSDLresponseTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateTMIWSDLGETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LORVATROConnectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents XMLWSDLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorGETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JSONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLWSDLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JSONToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtURL As System.Windows.Forms.ComboBox
    Friend WithEvents PanelUserName As System.Windows.Forms.Panel
    Friend WithEvents PanelPassword As System.Windows.Forms.Panel
    Friend WithEvents PanelPort As System.Windows.Forms.Panel
    Friend WithEvents PanelTimeOut As System.Windows.Forms.Panel
    Friend WithEvents PanelRepeat As System.Windows.Forms.Panel
    Friend WithEvents CreateJSONFromLORVATROConnectorGETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONFromLORVATROConnectorGETToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateJSONPFromLORVATROConnectorGETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents whitespaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
