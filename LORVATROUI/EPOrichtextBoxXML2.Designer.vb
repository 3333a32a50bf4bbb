Partial Class EPOrichtextBoxXML2
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EPOrichtextBoxXML2))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemValidate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuWithSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertToBase64ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CovertSelectedBase64ToStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSelectedBase64IntoFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLUnicodeEncodingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLcharEncodingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuItemTransformation = New System.Windows.Forms.ToolStripMenuItem
        Me.menustripAddPrefixNamespace = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearValuesFromElementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveXMLCommentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PutElementNamesIntoValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JSONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearValuesFromJSONElementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemValidateXML = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.numberLabel = New System.Windows.Forms.Label
        Me.rtx = New System.Windows.Forms.RichTextBox
        Me.lblXSLT = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.txtXSLT = New System.Windows.Forms.TextBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.LinkLabelSource = New System.Windows.Forms.LinkLabel
        Me.LinkLabelBrowser = New System.Windows.Forms.LinkLabel
        Me.rtx2 = New System.Windows.Forms.RichTextBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.txtHttpResponse = New System.Windows.Forms.TextBox
        Me.LabelTyp1 = New System.Windows.Forms.Label
        Me.LabelTyp2 = New System.Windows.Forms.Label
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.LabelTyp3 = New System.Windows.Forms.Label
        Me.LinkLabelHide = New System.Windows.Forms.LinkLabel
        Me.numberLabel2 = New System.Windows.Forms.Label
        Me.LabelTyp4 = New System.Windows.Forms.Label
        Me.LinkLabelHide1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFormat, Me.ToolStripMenuItemValidate, Me.ToolStripMenuWithSelection, Me.ToolStripMenuItem5, Me.ToolStripMenuItem1, Me.ToolStripMenuItem24, Me.ToolStripMenuItem4, Me.FindToolStripMenuItem, Me.XMLToolStripMenuItem, Me.JSONToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(167, 214)
        '
        'ToolStripMenuItemFormat
        '
        Me.ToolStripMenuItemFormat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItemFormat.Name = "ToolStripMenuItemFormat"
        Me.ToolStripMenuItemFormat.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItemFormat.Text = "Format"
        '
        'ToolStripMenuItemValidate
        '
        Me.ToolStripMenuItemValidate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItemValidate.Name = "ToolStripMenuItemValidate"
        Me.ToolStripMenuItemValidate.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItemValidate.Text = "Validate (syntax)"
        '
        'ToolStripMenuWithSelection
        '
        Me.ToolStripMenuWithSelection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem35, Me.ConvertToBase64ToolStripMenuItem, Me.CovertSelectedBase64ToStringToolStripMenuItem, Me.SaveSelectedBase64IntoFileToolStripMenuItem})
        Me.ToolStripMenuWithSelection.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuWithSelection.Name = "ToolStripMenuWithSelection"
        Me.ToolStripMenuWithSelection.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuWithSelection.Text = "Base 64"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem35.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(248, 22)
        Me.ToolStripMenuItem35.Text = "Insert Base64 from file"
        '
        'ConvertToBase64ToolStripMenuItem
        '
        Me.ConvertToBase64ToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ConvertToBase64ToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ConvertToBase64ToolStripMenuItem.Name = "ConvertToBase64ToolStripMenuItem"
        Me.ConvertToBase64ToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ConvertToBase64ToolStripMenuItem.Text = "Convert selected string to Base64"
        '
        'CovertSelectedBase64ToStringToolStripMenuItem
        '
        Me.CovertSelectedBase64ToStringToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CovertSelectedBase64ToStringToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CovertSelectedBase64ToStringToolStripMenuItem.Name = "CovertSelectedBase64ToStringToolStripMenuItem"
        Me.CovertSelectedBase64ToStringToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.CovertSelectedBase64ToStringToolStripMenuItem.Text = "Convert selected Base64 to string"
        '
        'SaveSelectedBase64IntoFileToolStripMenuItem
        '
        Me.SaveSelectedBase64IntoFileToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.SaveSelectedBase64IntoFileToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveSelectedBase64IntoFileToolStripMenuItem.Name = "SaveSelectedBase64IntoFileToolStripMenuItem"
        Me.SaveSelectedBase64IntoFileToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SaveSelectedBase64IntoFileToolStripMenuItem.Text = "Save selected Base64 into file"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItem5.Text = "Remove CR"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLUnicodeEncodingToolStripMenuItem1, Me.HTMLcharEncodingToolStripMenuItem, Me.HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem})
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(166, 22)
        Me.ToolStripMenuItem24.Text = "HTML Encoding"
        '
        'HTMLUnicodeEncodingToolStripMenuItem1
        '
        Me.HTMLUnicodeEncodingToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.HTMLUnicodeEncodingToolStripMenuItem1.Name = "HTMLUnicodeEncodingToolStripMenuItem1"
        Me.HTMLUnicodeEncodingToolStripMenuItem1.Size = New System.Drawing.Size(334, 22)
        Me.HTMLUnicodeEncodingToolStripMenuItem1.Text = "HTML Unicode Encoding"
        '
        'HTMLcharEncodingToolStripMenuItem
        '
        Me.HTMLcharEncodingToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.HTMLcharEncodingToolStripMenuItem.Name = "HTMLcharEncodingToolStripMenuItem"
        Me.HTMLcharEncodingToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.HTMLcharEncodingToolStripMenuItem.Text = "HTML(char) Encoding"
        '
        'HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem
        '
        Me.HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem.Name = "HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem"
        Me.HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem.Text = "HTML Unicode Encoding With Special Characters"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(163, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'XMLToolStripMenuItem
        '
        Me.XMLToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuItemTransformation, Me.menustripAddPrefixNamespace, Me.ToolStripMenuItem23, Me.ClearValuesFromElementsToolStripMenuItem, Me.RemoveXMLCommentsToolStripMenuItem, Me.PutElementNamesIntoValuesToolStripMenuItem})
        Me.XMLToolStripMenuItem.Name = "XMLToolStripMenuItem"
        Me.XMLToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.XMLToolStripMenuItem.Text = "XML"
        '
        'mnuItemTransformation
        '
        Me.mnuItemTransformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.mnuItemTransformation.Name = "mnuItemTransformation"
        Me.mnuItemTransformation.Size = New System.Drawing.Size(303, 22)
        Me.mnuItemTransformation.Text = "Show / Hide  XSLT Transformation Window"
        '
        'menustripAddPrefixNamespace
        '
        Me.menustripAddPrefixNamespace.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.menustripAddPrefixNamespace.Name = "menustripAddPrefixNamespace"
        Me.menustripAddPrefixNamespace.Size = New System.Drawing.Size(303, 22)
        Me.menustripAddPrefixNamespace.Text = "Add Prefix Namespace"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(303, 22)
        Me.ToolStripMenuItem23.Text = "Validate XML ( DTD or XSD schema)"
        '
        'ClearValuesFromElementsToolStripMenuItem
        '
        Me.ClearValuesFromElementsToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ClearValuesFromElementsToolStripMenuItem.Name = "ClearValuesFromElementsToolStripMenuItem"
        Me.ClearValuesFromElementsToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.ClearValuesFromElementsToolStripMenuItem.Text = "Clear Values From Elements"
        '
        'RemoveXMLCommentsToolStripMenuItem
        '
        Me.RemoveXMLCommentsToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.RemoveXMLCommentsToolStripMenuItem.Name = "RemoveXMLCommentsToolStripMenuItem"
        Me.RemoveXMLCommentsToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.RemoveXMLCommentsToolStripMenuItem.Text = "Remove XML Comments"
        '
        'PutElementNamesIntoValuesToolStripMenuItem
        '
        Me.PutElementNamesIntoValuesToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.PutElementNamesIntoValuesToolStripMenuItem.Name = "PutElementNamesIntoValuesToolStripMenuItem"
        Me.PutElementNamesIntoValuesToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.PutElementNamesIntoValuesToolStripMenuItem.Text = "Put element names into values"
        '
        'JSONToolStripMenuItem
        '
        Me.JSONToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearValuesFromJSONElementsToolStripMenuItem})
        Me.JSONToolStripMenuItem.Name = "JSONToolStripMenuItem"
        Me.JSONToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.JSONToolStripMenuItem.Text = "JSON"
        Me.JSONToolStripMenuItem.Visible = False
        '
        'ClearValuesFromJSONElementsToolStripMenuItem
        '
        Me.ClearValuesFromJSONElementsToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ClearValuesFromJSONElementsToolStripMenuItem.Name = "ClearValuesFromJSONElementsToolStripMenuItem"
        Me.ClearValuesFromJSONElementsToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ClearValuesFromJSONElementsToolStripMenuItem.Text = "Clear values from JSON elements"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItemValidateXML, Me.ToolStripMenuItem3, Me.ToolStripMenuItem7, Me.ToolStripSeparator1, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(242, 142)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem2.Text = "Format XML"
        '
        'ToolStripMenuItemValidateXML
        '
        Me.ToolStripMenuItemValidateXML.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItemValidateXML.Name = "ToolStripMenuItemValidateXML"
        Me.ToolStripMenuItemValidateXML.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItemValidateXML.Text = "Validate XML"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem3.Text = "Save"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem7.Text = "Save XML as"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem8.Text = "HTML Unicode Encoding"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem9.Text = "HTML Unicode (char) Encoding"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Location = New System.Drawing.Point(749, 5)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabel1.TabIndex = 26
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Source"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.White
        Me.LinkLabel2.Location = New System.Drawing.Point(797, 5)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabel2.TabIndex = 27
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Browser"
        '
        'numberLabel
        '
        Me.numberLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.numberLabel.BackColor = System.Drawing.Color.White
        Me.numberLabel.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.numberLabel.ForeColor = System.Drawing.Color.Green
        Me.numberLabel.Location = New System.Drawing.Point(3, 29)
        Me.numberLabel.Name = "numberLabel"
        Me.numberLabel.Size = New System.Drawing.Size(42, 143)
        Me.numberLabel.TabIndex = 11
        Me.numberLabel.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "11" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "13" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "15" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16"
        Me.numberLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'rtx
        '
        Me.rtx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtx.BackColor = System.Drawing.Color.White
        Me.rtx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtx.ContextMenuStrip = Me.ContextMenuStrip1
        Me.rtx.DetectUrls = False
        Me.rtx.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.rtx.Location = New System.Drawing.Point(45, 29)
        Me.rtx.Name = "rtx"
        Me.rtx.Size = New System.Drawing.Size(834, 143)
        Me.rtx.TabIndex = 0
        Me.rtx.Text = ""
        Me.rtx.WordWrap = False
        '
        'lblXSLT
        '
        Me.lblXSLT.AutoSize = True
        Me.lblXSLT.BackColor = System.Drawing.Color.White
        Me.lblXSLT.Location = New System.Drawing.Point(78, 5)
        Me.lblXSLT.Name = "lblXSLT"
        Me.lblXSLT.Size = New System.Drawing.Size(54, 14)
        Me.lblXSLT.TabIndex = 4
        Me.lblXSLT.Text = "XSLT File:"
        Me.lblXSLT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.White
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(717, 5)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(25, 20)
        Me.btnEdit.TabIndex = 10
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'txtXSLT
        '
        Me.txtXSLT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXSLT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXSLT.Location = New System.Drawing.Point(136, 5)
        Me.txtXSLT.Name = "txtXSLT"
        Me.txtXSLT.Size = New System.Drawing.Size(521, 20)
        Me.txtXSLT.TabIndex = 5
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.BackColor = System.Drawing.Color.White
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(690, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(25, 20)
        Me.btnRefresh.TabIndex = 7
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFile.BackColor = System.Drawing.Color.White
        Me.btnOpenFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenFile.Image = CType(resources.GetObject("btnOpenFile.Image"), System.Drawing.Image)
        Me.btnOpenFile.Location = New System.Drawing.Point(663, 5)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(25, 20)
        Me.btnOpenFile.TabIndex = 6
        Me.btnOpenFile.UseVisualStyleBackColor = False
        '
        'LinkLabelSource
        '
        Me.LinkLabelSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelSource.AutoSize = True
        Me.LinkLabelSource.BackColor = System.Drawing.Color.White
        Me.LinkLabelSource.Location = New System.Drawing.Point(749, 4)
        Me.LinkLabelSource.Name = "LinkLabelSource"
        Me.LinkLabelSource.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabelSource.TabIndex = 24
        Me.LinkLabelSource.TabStop = True
        Me.LinkLabelSource.Text = "Source"
        '
        'LinkLabelBrowser
        '
        Me.LinkLabelBrowser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelBrowser.AutoSize = True
        Me.LinkLabelBrowser.BackColor = System.Drawing.Color.White
        Me.LinkLabelBrowser.Location = New System.Drawing.Point(797, 4)
        Me.LinkLabelBrowser.Name = "LinkLabelBrowser"
        Me.LinkLabelBrowser.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabelBrowser.TabIndex = 25
        Me.LinkLabelBrowser.TabStop = True
        Me.LinkLabelBrowser.Text = "Browser"
        '
        'rtx2
        '
        Me.rtx2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtx2.BackColor = System.Drawing.Color.White
        Me.rtx2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtx2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.rtx2.DetectUrls = False
        Me.rtx2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.rtx2.Location = New System.Drawing.Point(45, 33)
        Me.rtx2.Name = "rtx2"
        Me.rtx2.Size = New System.Drawing.Size(834, 194)
        Me.rtx2.TabIndex = 3
        Me.rtx2.Text = ""
        Me.rtx2.WordWrap = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(883, 468)
        Me.SplitContainer1.SplitterDistance = 204
        Me.SplitContainer1.TabIndex = 28
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtHttpResponse)
        Me.SplitContainer3.Panel1.Controls.Add(Me.LabelTyp1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.numberLabel)
        Me.SplitContainer3.Panel1.Controls.Add(Me.LinkLabel1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.rtx)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnOpenFile)
        Me.SplitContainer3.Panel1.Controls.Add(Me.LinkLabel2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnRefresh)
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtXSLT)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblXSLT)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnEdit)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer3.Panel2.Controls.Add(Me.LabelTyp2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LinkLabel12)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LinkLabel10)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LinkLabel7)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LinkLabel8)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LinkLabel5)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LinkLabel6)
        Me.SplitContainer3.Size = New System.Drawing.Size(883, 204)
        Me.SplitContainer3.SplitterDistance = 175
        Me.SplitContainer3.TabIndex = 0
        '
        'txtHttpResponse
        '
        Me.txtHttpResponse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHttpResponse.BackColor = System.Drawing.Color.White
        Me.txtHttpResponse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHttpResponse.ForeColor = System.Drawing.Color.Red
        Me.txtHttpResponse.Location = New System.Drawing.Point(136, 6)
        Me.txtHttpResponse.Multiline = True
        Me.txtHttpResponse.Name = "txtHttpResponse"
        Me.txtHttpResponse.Size = New System.Drawing.Size(606, 18)
        Me.txtHttpResponse.TabIndex = 32
        '
        'LabelTyp1
        '
        Me.LabelTyp1.AutoSize = True
        Me.LabelTyp1.ForeColor = System.Drawing.Color.Red
        Me.LabelTyp1.Location = New System.Drawing.Point(6, 5)
        Me.LabelTyp1.Name = "LabelTyp1"
        Me.LabelTyp1.Size = New System.Drawing.Size(0, 14)
        Me.LabelTyp1.TabIndex = 29
        '
        'LabelTyp2
        '
        Me.LabelTyp2.AutoSize = True
        Me.LabelTyp2.ForeColor = System.Drawing.Color.Red
        Me.LabelTyp2.Location = New System.Drawing.Point(6, 4)
        Me.LabelTyp2.Name = "LabelTyp2"
        Me.LabelTyp2.Size = New System.Drawing.Size(0, 14)
        Me.LabelTyp2.TabIndex = 30
        '
        'LinkLabel12
        '
        Me.LinkLabel12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.BackColor = System.Drawing.Color.White
        Me.LinkLabel12.Location = New System.Drawing.Point(797, 4)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabel12.TabIndex = 31
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "Browser"
        '
        'LinkLabel10
        '
        Me.LinkLabel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.BackColor = System.Drawing.Color.White
        Me.LinkLabel10.Location = New System.Drawing.Point(749, 4)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabel10.TabIndex = 30
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "Source"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.BackColor = System.Drawing.Color.White
        Me.LinkLabel7.Location = New System.Drawing.Point(1524, 5)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabel7.TabIndex = 28
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Source"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.BackColor = System.Drawing.Color.White
        Me.LinkLabel8.Location = New System.Drawing.Point(1572, 5)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabel8.TabIndex = 29
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Browser"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.White
        Me.LinkLabel5.Location = New System.Drawing.Point(2347, 2)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabel5.TabIndex = 27
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Browser"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.BackColor = System.Drawing.Color.White
        Me.LinkLabel6.Location = New System.Drawing.Point(2299, 2)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabel6.TabIndex = 26
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Source"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.White
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.LabelTyp3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LinkLabelHide)
        Me.SplitContainer2.Panel1.Controls.Add(Me.numberLabel2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LinkLabelBrowser)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LinkLabelSource)
        Me.SplitContainer2.Panel1.Controls.Add(Me.rtx2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer2.Panel2.Controls.Add(Me.LabelTyp4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LinkLabelHide1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LinkLabel11)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LinkLabel9)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LinkLabel3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LinkLabel4)
        Me.SplitContainer2.Size = New System.Drawing.Size(883, 260)
        Me.SplitContainer2.SplitterDistance = 230
        Me.SplitContainer2.TabIndex = 0
        '
        'LabelTyp3
        '
        Me.LabelTyp3.AutoSize = True
        Me.LabelTyp3.ForeColor = System.Drawing.Color.Red
        Me.LabelTyp3.Location = New System.Drawing.Point(6, 4)
        Me.LabelTyp3.Name = "LabelTyp3"
        Me.LabelTyp3.Size = New System.Drawing.Size(0, 14)
        Me.LabelTyp3.TabIndex = 31
        '
        'LinkLabelHide
        '
        Me.LinkLabelHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelHide.AutoSize = True
        Me.LinkLabelHide.BackColor = System.Drawing.Color.White
        Me.LinkLabelHide.Location = New System.Drawing.Point(714, 4)
        Me.LinkLabelHide.Name = "LinkLabelHide"
        Me.LinkLabelHide.Size = New System.Drawing.Size(28, 14)
        Me.LinkLabelHide.TabIndex = 29
        Me.LinkLabelHide.TabStop = True
        Me.LinkLabelHide.Text = "Hide"
        '
        'numberLabel2
        '
        Me.numberLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.numberLabel2.BackColor = System.Drawing.Color.White
        Me.numberLabel2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.numberLabel2.ForeColor = System.Drawing.Color.Green
        Me.numberLabel2.Location = New System.Drawing.Point(3, 33)
        Me.numberLabel2.Name = "numberLabel2"
        Me.numberLabel2.Size = New System.Drawing.Size(42, 194)
        Me.numberLabel2.TabIndex = 28
        Me.numberLabel2.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "11" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "13" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "15" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16"
        Me.numberLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelTyp4
        '
        Me.LabelTyp4.AutoSize = True
        Me.LabelTyp4.ForeColor = System.Drawing.Color.Red
        Me.LabelTyp4.Location = New System.Drawing.Point(3, 10)
        Me.LabelTyp4.Name = "LabelTyp4"
        Me.LabelTyp4.Size = New System.Drawing.Size(0, 14)
        Me.LabelTyp4.TabIndex = 32
        '
        'LinkLabelHide1
        '
        Me.LinkLabelHide1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelHide1.AutoSize = True
        Me.LinkLabelHide1.BackColor = System.Drawing.Color.White
        Me.LinkLabelHide1.Location = New System.Drawing.Point(714, 10)
        Me.LinkLabelHide1.Name = "LinkLabelHide1"
        Me.LinkLabelHide1.Size = New System.Drawing.Size(28, 14)
        Me.LinkLabelHide1.TabIndex = 30
        Me.LinkLabelHide1.TabStop = True
        Me.LinkLabelHide1.Text = "Hide"
        '
        'LinkLabel11
        '
        Me.LinkLabel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.BackColor = System.Drawing.Color.White
        Me.LinkLabel11.Location = New System.Drawing.Point(797, 10)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabel11.TabIndex = 29
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Browser"
        '
        'LinkLabel9
        '
        Me.LinkLabel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.BackColor = System.Drawing.Color.White
        Me.LinkLabel9.Location = New System.Drawing.Point(749, 10)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabel9.TabIndex = 28
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Source"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.White
        Me.LinkLabel3.Location = New System.Drawing.Point(1572, 4)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(50, 14)
        Me.LinkLabel3.TabIndex = 27
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Browser"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.White
        Me.LinkLabel4.Location = New System.Drawing.Point(1524, 4)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(42, 14)
        Me.LinkLabel4.TabIndex = 26
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Source"
        '
        'EPOrichtextBoxXML2
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "EPOrichtextBoxXML2"
        Me.Size = New System.Drawing.Size(883, 468)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
